Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCLIENTENull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE.CLIENTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCLIENTENull()
            Me(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE.CLIENTEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE = CType(Me.Table,SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property denominazione() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.denominazioneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'denominazione' nella tabella 'SP_STAT_FIDELITY_BY_TIPO_CLI"& _ 
                            "ENTE_WITH_DATE_FILTRATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.denominazioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valore() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.valoreColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'valore' nella tabella 'SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_D"& _ 
                            "ATE_FILTRATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.valoreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property unita() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.unitaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'unita' nella tabella 'SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DA"& _ 
                            "TE_FILTRATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.unitaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tipo() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.tipoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'tipo' nella tabella 'SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DA"& _ 
                            "TE_FILTRATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.tipoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property barcode() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.barcodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'barcode' nella tabella 'SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH"& _ 
                            "_DATE_FILTRATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.barcodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sommaBonusAutomatica() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.sommaBonusAutomaticaColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'sommaBonusAutomatica' nella tabella 'SP_STAT_FIDELITY_BY_TI"& _ 
                            "PO_CLIENTE_WITH_DATE_FILTRATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.sommaBonusAutomaticaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tipologia_cliente() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.tipologia_clienteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'tipologia_cliente' nella tabella 'SP_STAT_FIDELITY_BY_TIPO_"& _ 
                            "CLIENTE_WITH_DATE_FILTRATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.tipologia_clienteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdenominazioneNull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.denominazioneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdenominazioneNull()
            Me(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.denominazioneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsvaloreNull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.valoreColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetvaloreNull()
            Me(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.valoreColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsunitaNull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.unitaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetunitaNull()
            Me(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.unitaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstipoNull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.tipoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettipoNull()
            Me(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.tipoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsbarcodeNull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.barcodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetbarcodeNull()
            Me(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.barcodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssommaBonusAutomaticaNull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.sommaBonusAutomaticaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsommaBonusAutomaticaNull()
            Me(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.sommaBonusAutomaticaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istipologia_clienteNull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.tipologia_clienteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settipologia_clienteNull()
            Me(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.tipologia_clienteColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SP_READ_U88_DATAFAXRow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_READ_U88_DATAFAX As SP_READ_U88_DATAFAXDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_READ_U88_DATAFAX = CType(Me.Table,SP_READ_U88_DATAFAXDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R01() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_U88_DATAFAX.R01Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R01' nella tabella 'SP_READ_U88_DATAFAX' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_U88_DATAFAX.R01Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R24() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_U88_DATAFAX.R24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R24' nella tabella 'SP_READ_U88_DATAFAX' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_U88_DATAFAX.R24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R02() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_U88_DATAFAX.R02Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R02' nella tabella 'SP_READ_U88_DATAFAX' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_U88_DATAFAX.R02Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R03() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_U88_DATAFAX.R03Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R03' nella tabella 'SP_READ_U88_DATAFAX' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_U88_DATAFAX.R03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R04() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_U88_DATAFAX.R04Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R04' nella tabella 'SP_READ_U88_DATAFAX' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_U88_DATAFAX.R04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R05() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_U88_DATAFAX.R05Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R05' nella tabella 'SP_READ_U88_DATAFAX' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_U88_DATAFAX.R05Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R06() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_U88_DATAFAX.R06Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R06' nella tabella 'SP_READ_U88_DATAFAX' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_U88_DATAFAX.R06Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R07() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_U88_DATAFAX.R07Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R07' nella tabella 'SP_READ_U88_DATAFAX' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_U88_DATAFAX.R07Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R08() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_U88_DATAFAX.R08Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R08' nella tabella 'SP_READ_U88_DATAFAX' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_U88_DATAFAX.R08Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R09() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_U88_DATAFAX.R09Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R09' nella tabella 'SP_READ_U88_DATAFAX' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_U88_DATAFAX.R09Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R10() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_U88_DATAFAX.R10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R10' nella tabella 'SP_READ_U88_DATAFAX' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_U88_DATAFAX.R10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R11() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_U88_DATAFAX.R11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R11' nella tabella 'SP_READ_U88_DATAFAX' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_U88_DATAFAX.R11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R12() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_U88_DATAFAX.R12Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R12' nella tabella 'SP_READ_U88_DATAFAX' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_U88_DATAFAX.R12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R23() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_U88_DATAFAX.R23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R23' nella tabella 'SP_READ_U88_DATAFAX' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_U88_DATAFAX.R23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R13() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_U88_DATAFAX.R13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R13' nella tabella 'SP_READ_U88_DATAFAX' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_U88_DATAFAX.R13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R14() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_U88_DATAFAX.R14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R14' nella tabella 'SP_READ_U88_DATAFAX' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_U88_DATAFAX.R14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R15() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_U88_DATAFAX.R15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R15' nella tabella 'SP_READ_U88_DATAFAX' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_U88_DATAFAX.R15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R16() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_U88_DATAFAX.R16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R16' nella tabella 'SP_READ_U88_DATAFAX' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_U88_DATAFAX.R16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R17() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_U88_DATAFAX.R17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R17' nella tabella 'SP_READ_U88_DATAFAX' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_U88_DATAFAX.R17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R18() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_U88_DATAFAX.R18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R18' nella tabella 'SP_READ_U88_DATAFAX' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_U88_DATAFAX.R18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R19() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_U88_DATAFAX.R19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R19' nella tabella 'SP_READ_U88_DATAFAX' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_U88_DATAFAX.R19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R20() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_U88_DATAFAX.R20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R20' nella tabella 'SP_READ_U88_DATAFAX' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_U88_DATAFAX.R20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R21() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_U88_DATAFAX.R21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R21' nella tabella 'SP_READ_U88_DATAFAX' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_U88_DATAFAX.R21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R22() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_U88_DATAFAX.R22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R22' nella tabella 'SP_READ_U88_DATAFAX' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_U88_DATAFAX.R22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR01Null() As Boolean
            Return Me.IsNull(Me.tableSP_READ_U88_DATAFAX.R01Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR01Null()
            Me(Me.tableSP_READ_U88_DATAFAX.R01Column) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
