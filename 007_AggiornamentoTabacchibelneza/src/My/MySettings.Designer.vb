Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute(".\TGSRETAIL_SQLEXP")>  _
        Public Property server() As String
            Get
                Return CType(Me("server"),String)
            End Get
            Set
                Me("server") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("dbbridaro")>  _
        Public Property database() As String
            Get
                Return CType(Me("database"),String)
            End Get
            Set
                Me("database") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("sa")>  _
        Public Property user() As String
            Get
                Return CType(Me("user"),String)
            End Get
            Set
                Me("user") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<PASSWORD>")>  _
        Public Property pwd() As String
            Get
                Return CType(Me("pwd"),String)
            End Get
            Set
                Me("pwd") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property errorMode() As Integer
            Get
                Return CType(Me("errorMode"),Integer)
            End Get
            Set
                Me("errorMode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.updates.example/aggprezzi/")>  _
        Public Property urlSorgente() As String
            Get
                Return CType(Me("urlSorgente"),String)
            End Get
            Set
                Me("urlSorgente") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("C:\Progetti_Retail\Aggiornamenti_Tabacchi\")>  _
        Public Property pathFileListaAggiornamenti() As String
            Get
                Return CType(Me("pathFileListaAggiornamenti"),String)
            End Get
            Set
                Me("pathFileListaAggiornamenti") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("C:\Progetti_Retail\Aggiornamenti_Tabacchi\")>  _
        Public Property pathFileAggiornamenti() As String
            Get
                Return CType(Me("pathFileAggiornamenti"),String)
            End Get
            Set
                Me("pathFileAggiornamenti") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("C:\Progetti_Retail\Aggiornamenti_Tabacchi\")>  _
        Public Property pathFileControlloConnessione() As String
            Get
                Return CType(Me("pathFileControlloConnessione"),String)
            End Get
            Set
                Me("pathFileControlloConnessione") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("c:\Progetti_Retail\Aggiornamenti_Tabacchi\locale\")>  _
        Public Property percorso_locale() As String
            Get
                Return CType(Me("percorso_locale"),String)
            End Get
            Set
                Me("percorso_locale") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("C:\PROGETTI_RETAIL\MASTER\LOG\")>  _
        Public Property pathErrori() As String
            Get
                Return CType(Me("pathErrori"),String)
            End Get
            Set
                Me("pathErrori") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Date_Agg_Tabacchi.txt")>  _
        Public Property fileAggiornamenti() As String
            Get
                Return CType(Me("fileAggiornamenti"),String)
            End Get
            Set
                Me("fileAggiornamenti") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("controllo_connessione.txt")>  _
        Public Property fileControlloConnessione() As String
            Get
                Return CType(Me("fileControlloConnessione"),String)
            End Get
            Set
                Me("fileControlloConnessione") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property controllaURLogniminuto() As Integer
            Get
                Return CType(Me("controllaURLogniminuto"),Integer)
            End Get
            Set
                Me("controllaURLogniminuto") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property controllaLOCALEogniminuto() As Integer
            Get
                Return CType(Me("controllaLOCALEogniminuto"),Integer)
            End Get
            Set
                Me("controllaLOCALEogniminuto") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property controllaCONNESSIONEogniminuto() As Integer
            Get
                Return CType(Me("controllaCONNESSIONEogniminuto"),Integer)
            End Get
            Set
                Me("controllaCONNESSIONEogniminuto") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property flg_attiva_Inserimento() As String
            Get
                Return CType(Me("flg_attiva_Inserimento"),String)
            End Get
            Set
                Me("flg_attiva_Inserimento") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("009")>  _
        Public Property codice_art_fornitore() As String
            Get
                Return CType(Me("codice_art_fornitore"),String)
            End Get
            Set
                Me("codice_art_fornitore") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("c:\Inserimento_articoli\")>  _
        Public Property urlSorgente_inserimento() As String
            Get
                Return CType(Me("urlSorgente_inserimento"),String)
            End Get
            Set
                Me("urlSorgente_inserimento") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("C:\Progetti_Retail\Inserimento_Tabacchi\")>  _
        Public Property pathFileInserimentoArticoli() As String
            Get
                Return CType(Me("pathFileInserimentoArticoli"),String)
            End Get
            Set
                Me("pathFileInserimentoArticoli") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("New_Articoli.txt")>  _
        Public Property fileInserimenti() As String
            Get
                Return CType(Me("fileInserimenti"),String)
            End Get
            Set
                Me("fileInserimenti") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("C:\Progetti_Retail\MASTER\License\")>  _
        Public Property pathatt() As String
            Get
                Return CType(Me("pathatt"),String)
            End Get
            Set
                Me("pathatt") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.Aggiornamento_Tabacchi_belneza.My.MySettings
            Get
                Return Global.Aggiornamento_Tabacchi_belneza.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
