Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_PASSAGGI_OPERATORIRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_PASSAGGI_OPERATORI As RPT_PASSAGGI_OPERATORIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TURNO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_PASSAGGI_OPERATORI.TURNOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TURNO' nella tabella 'RPT_PASSAGGI_OPERATORI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_PASSAGGI_OPERATORI.TURNOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_PASSAGGI_OPERATORI.TOTALEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALE' nella tabella 'RPT_PASSAGGI_OPERATORI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_PASSAGGI_OPERATORI.TOTALEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOPERATORENull() As Boolean
            Return Me.IsNull(Me.tableRPT_PASSAGGI_OPERATORI.OPERATOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOPERATORENull()
            Me(Me.tableRPT_PASSAGGI_OPERATORI.OPERATOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATANull() As Boolean
            Return Me.IsNull(Me.tableRPT_PASSAGGI_OPERATORI.DATAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATANull()
            Me(Me.tableRPT_PASSAGGI_OPERATORI.DATAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_PASSAGGI_OPERATORI.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableRPT_PASSAGGI_OPERATORI.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTANull() As Boolean
            Return Me.IsNull(Me.tableRPT_PASSAGGI_OPERATORI.QTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTANull()
            Me(Me.tableRPT_PASSAGGI_OPERATORI.QTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZOUNITARIONull() As Boolean
            Return Me.IsNull(Me.tableRPT_PASSAGGI_OPERATORI.PREZZOUNITARIOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZOUNITARIONull()
            Me(Me.tableRPT_PASSAGGI_OPERATORI.PREZZOUNITARIOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTRIGANull() As Boolean
            Return Me.IsNull(Me.tableRPT_PASSAGGI_OPERATORI.TOTRIGAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTRIGANull()
            Me(Me.tableRPT_PASSAGGI_OPERATORI.TOTRIGAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPOSTAZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_PASSAGGI_OPERATORI.POSTAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPOSTAZIONENull()
            Me(Me.tableRPT_PASSAGGI_OPERATORI.POSTAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTURNONull() As Boolean
            Return Me.IsNull(Me.tableRPT_PASSAGGI_OPERATORI.TURNOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTURNONull()
            Me(Me.tableRPT_PASSAGGI_OPERATORI.TURNOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALENull() As Boolean
            Return Me.IsNull(Me.tableRPT_PASSAGGI_OPERATORI.TOTALEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALENull()
            Me(Me.tableRPT_PASSAGGI_OPERATORI.TOTALEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL As RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL = CType(Me.Table,RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property codicefornitore() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.codicefornitoreColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'codicefornitore' nella tabella 'RPT_STAMPA_MODIFICHE_"& _ 
                            "ORDINI_EASYCONTROL' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.codicefornitoreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property descrizione() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.descrizioneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'descrizione' nella tabella 'RPT_STAMPA_MODIFICHE_ORDIN"& _ 
                            "I_EASYCONTROL' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.descrizioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QtaRichiesta() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.QtaRichiestaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QtaRichiesta' nella tabella 'RPT_STAMPA_MODIFICHE_ORDIN"& _ 
                            "I_EASYCONTROL' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.QtaRichiestaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QtaArrivata() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.QtaArrivataColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QtaArrivata' nella tabella 'RPT_STAMPA_MODIFICHE_ORDINI_E"& _ 
                            "ASYCONTROL' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.QtaArrivataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cliente() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.clienteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'cliente' nella tabella 'RPT_STAMPA_MODIFICHE_ORDINI_EASY"& _ 
                            "CONTROL' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.clienteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscodicefornitoreNull() As Boolean
            Return Me.IsNull(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.codicefornitoreColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcodicefornitoreNull()
            Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.codicefornitoreColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdescrizioneNull() As Boolean
            Return Me.IsNull(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.descrizioneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdescrizioneNull()
            Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.descrizioneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQtaRichiestaNull() As Boolean
            Return Me.IsNull(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.QtaRichiestaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQtaRichiestaNull()
            Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.QtaRichiestaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQtaArrivataNull() As Boolean
            Return Me.IsNull(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.QtaArrivataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQtaArrivataNull()
            Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.QtaArrivataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsclienteNull() As Boolean
            Return Me.IsNull(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.clienteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetclienteNull()
            Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.clienteColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_CATEGORIE_SOLO_TOTALIRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_CATEGORIE_SOLO_TOTALI As RPT_CATEGORIE_SOLO_TOTALIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_CATEGORIE_SOLO_TOTALI = CType(Me.Table,RPT_CATEGORIE_SOLO_TOTALIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property categoria() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_CATEGORIE_SOLO_TOTALI.categoriaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'categoria' nella tabella 'RPT_CATEGORIE_SOLO_TOTALI' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CATEGORIE_SOLO_TOTALI.categoriaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valore() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_CATEGORIE_SOLO_TOTALI.valoreColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'valore' nella tabella 'RPT_CATEGORIE_SOLO_TOTALI' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CATEGORIE_SOLO_TOTALI.valoreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscategoriaNull() As Boolean
            Return Me.IsNull(Me.tableRPT_CATEGORIE_SOLO_TOTALI.categoriaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcategoriaNull()
            Me(Me.tableRPT_CATEGORIE_SOLO_TOTALI.categoriaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsvaloreNull() As Boolean
            Return Me.IsNull(Me.tableRPT_CATEGORIE_SOLO_TOTALI.valoreColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetvaloreNull()
            Me(Me.tableRPT_CATEGORIE_SOLO_TOTALI.valoreColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_REPORTVALORIBOLLATIRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_REPORTVALORIBOLLATI As RPT_REPORTVALORIBOLLATIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_REPORTVALORIBOLLATI = CType(Me.Table,RPT_REPORTVALORIBOLLATIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORTVALORIBOLLATI.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'RPT_REPORTVALORIBOLLATI' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORTVALORIBOLLATI.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODARTFOR() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORTVALORIBOLLATI.CODARTFORColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODARTFOR' nella tabella 'RPT_REPORTVALORIBOLLATI' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORTVALORIBOLLATI.CODARTFORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QUANTITA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORTVALORIBOLLATI.QUANTITAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QUANTITA' nella tabella 'RPT_REPORTVALORIBOLLATI' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORTVALORIBOLLATI.QUANTITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZOVENDITA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORTVALORIBOLLATI.PREZZOVENDITAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZOVENDITA' nella tabella 'RPT_REPORTVALORIBOLLATI' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORTVALORIBOLLATI.PREZZOVENDITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTRIGA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORTVALORIBOLLATI.TOTRIGAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTRIGA' nella tabella 'RPT_REPORTVALORIBOLLATI' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORTVALORIBOLLATI.TOTRIGAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTVALORIBOLLATI.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableRPT_REPORTVALORIBOLLATI.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODARTFORNull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTVALORIBOLLATI.CODARTFORColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODARTFORNull()
            Me(Me.tableRPT_REPORTVALORIBOLLATI.CODARTFORColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQUANTITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTVALORIBOLLATI.QUANTITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQUANTITANull()
            Me(Me.tableRPT_REPORTVALORIBOLLATI.QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZOVENDITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTVALORIBOLLATI.PREZZOVENDITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZOVENDITANull()
            Me(Me.tableRPT_REPORTVALORIBOLLATI.PREZZOVENDITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTRIGANull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTVALORIBOLLATI.TOTRIGAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTRIGANull()
            Me(Me.tableRPT_REPORTVALORIBOLLATI.TOTRIGAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_CONSUMO_COMPOSTIRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_CONSUMO_COMPOSTI As RPT_CONSUMO_COMPOSTIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_CONSUMO_COMPOSTI = CType(Me.Table,RPT_CONSUMO_COMPOSTIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property denominazione() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_CONSUMO_COMPOSTI.denominazioneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'denominazione' nella tabella 'RPT_CONSUMO_COMPOSTI' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CONSUMO_COMPOSTI.denominazioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property unita() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_CONSUMO_COMPOSTI.unitaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'unita' nella tabella 'RPT_CONSUMO_COMPOSTI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CONSUMO_COMPOSTI.unitaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property qta() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_CONSUMO_COMPOSTI.qtaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'qta' nella tabella 'RPT_CONSUMO_COMPOSTI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CONSUMO_COMPOSTI.qtaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdenominazioneNull() As Boolean
            Return Me.IsNull(Me.tableRPT_CONSUMO_COMPOSTI.denominazioneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdenominazioneNull()
            Me(Me.tableRPT_CONSUMO_COMPOSTI.denominazioneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsunitaNull() As Boolean
            Return Me.IsNull(Me.tableRPT_CONSUMO_COMPOSTI.unitaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetunitaNull()
            Me(Me.tableRPT_CONSUMO_COMPOSTI.unitaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsqtaNull() As Boolean
            Return Me.IsNull(Me.tableRPT_CONSUMO_COMPOSTI.qtaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetqtaNull()
            Me(Me.tableRPT_CONSUMO_COMPOSTI.qtaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RPT_CLEAR_FIDELITYRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_CLEAR_FIDELITY = CType(Me.Table,RPT_CLEAR_FIDELITYDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODFIDELITY() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_CLEAR_FIDELITY.CODFIDELITYColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODFIDELITY' nella tabella 'RPT_CLEAR_FIDELITY' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CLEAR_FIDELITY.CODFIDELITYColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
