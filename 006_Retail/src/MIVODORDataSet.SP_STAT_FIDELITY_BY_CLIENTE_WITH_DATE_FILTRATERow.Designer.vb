Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_READ_U88_DATAFAXRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR24Null() As Boolean
            Return Me.IsNull(Me.tableSP_READ_U88_DATAFAX.R24Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR24Null()
            Me(Me.tableSP_READ_U88_DATAFAX.R24Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR02Null() As Boolean
            Return Me.IsNull(Me.tableSP_READ_U88_DATAFAX.R02Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR02Null()
            Me(Me.tableSP_READ_U88_DATAFAX.R02Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR03Null() As Boolean
            Return Me.IsNull(Me.tableSP_READ_U88_DATAFAX.R03Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR03Null()
            Me(Me.tableSP_READ_U88_DATAFAX.R03Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR04Null() As Boolean
            Return Me.IsNull(Me.tableSP_READ_U88_DATAFAX.R04Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR04Null()
            Me(Me.tableSP_READ_U88_DATAFAX.R04Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR05Null() As Boolean
            Return Me.IsNull(Me.tableSP_READ_U88_DATAFAX.R05Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR05Null()
            Me(Me.tableSP_READ_U88_DATAFAX.R05Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR06Null() As Boolean
            Return Me.IsNull(Me.tableSP_READ_U88_DATAFAX.R06Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR06Null()
            Me(Me.tableSP_READ_U88_DATAFAX.R06Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR07Null() As Boolean
            Return Me.IsNull(Me.tableSP_READ_U88_DATAFAX.R07Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR07Null()
            Me(Me.tableSP_READ_U88_DATAFAX.R07Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR08Null() As Boolean
            Return Me.IsNull(Me.tableSP_READ_U88_DATAFAX.R08Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR08Null()
            Me(Me.tableSP_READ_U88_DATAFAX.R08Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR09Null() As Boolean
            Return Me.IsNull(Me.tableSP_READ_U88_DATAFAX.R09Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR09Null()
            Me(Me.tableSP_READ_U88_DATAFAX.R09Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR10Null() As Boolean
            Return Me.IsNull(Me.tableSP_READ_U88_DATAFAX.R10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR10Null()
            Me(Me.tableSP_READ_U88_DATAFAX.R10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR11Null() As Boolean
            Return Me.IsNull(Me.tableSP_READ_U88_DATAFAX.R11Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR11Null()
            Me(Me.tableSP_READ_U88_DATAFAX.R11Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR12Null() As Boolean
            Return Me.IsNull(Me.tableSP_READ_U88_DATAFAX.R12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR12Null()
            Me(Me.tableSP_READ_U88_DATAFAX.R12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR23Null() As Boolean
            Return Me.IsNull(Me.tableSP_READ_U88_DATAFAX.R23Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR23Null()
            Me(Me.tableSP_READ_U88_DATAFAX.R23Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR13Null() As Boolean
            Return Me.IsNull(Me.tableSP_READ_U88_DATAFAX.R13Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR13Null()
            Me(Me.tableSP_READ_U88_DATAFAX.R13Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR14Null() As Boolean
            Return Me.IsNull(Me.tableSP_READ_U88_DATAFAX.R14Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR14Null()
            Me(Me.tableSP_READ_U88_DATAFAX.R14Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR15Null() As Boolean
            Return Me.IsNull(Me.tableSP_READ_U88_DATAFAX.R15Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR15Null()
            Me(Me.tableSP_READ_U88_DATAFAX.R15Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR16Null() As Boolean
            Return Me.IsNull(Me.tableSP_READ_U88_DATAFAX.R16Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR16Null()
            Me(Me.tableSP_READ_U88_DATAFAX.R16Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR17Null() As Boolean
            Return Me.IsNull(Me.tableSP_READ_U88_DATAFAX.R17Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR17Null()
            Me(Me.tableSP_READ_U88_DATAFAX.R17Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR18Null() As Boolean
            Return Me.IsNull(Me.tableSP_READ_U88_DATAFAX.R18Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR18Null()
            Me(Me.tableSP_READ_U88_DATAFAX.R18Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR19Null() As Boolean
            Return Me.IsNull(Me.tableSP_READ_U88_DATAFAX.R19Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR19Null()
            Me(Me.tableSP_READ_U88_DATAFAX.R19Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR20Null() As Boolean
            Return Me.IsNull(Me.tableSP_READ_U88_DATAFAX.R20Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR20Null()
            Me(Me.tableSP_READ_U88_DATAFAX.R20Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR21Null() As Boolean
            Return Me.IsNull(Me.tableSP_READ_U88_DATAFAX.R21Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR21Null()
            Me(Me.tableSP_READ_U88_DATAFAX.R21Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR22Null() As Boolean
            Return Me.IsNull(Me.tableSP_READ_U88_DATAFAX.R22Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR22Null()
            Me(Me.tableSP_READ_U88_DATAFAX.R22Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE As SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE = CType(Me.Table,SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property denominazione() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.denominazioneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'denominazione' nella tabella 'SP_STAT_FIDELITY_BY_CLIENTE_WITH_DAT"& _ 
                            "E_FILTRATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.denominazioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valore() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.valoreColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'valore' nella tabella 'SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRA"& _ 
                            "TE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.valoreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property unita() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.unitaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'unita' nella tabella 'SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.unitaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tipo() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.tipoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'tipo' nella tabella 'SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRA"& _ 
                            "TE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.tipoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property barcode() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.barcodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'barcode' nella tabella 'SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FIL"& _ 
                            "TRATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.barcodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sommaBonusAutomatica() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.sommaBonusAutomaticaColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'sommaBonusAutomatica' nella tabella 'SP_STAT_FIDELITY_BY_CLIENTE_"& _ 
                            "WITH_DATE_FILTRATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.sommaBonusAutomaticaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODOPERATORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.CODOPERATOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODOPERATORE' nella tabella 'SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE"& _ 
                            "_FILTRATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.CODOPERATOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODPOSTAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.CODPOSTAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODPOSTAZIONE' nella tabella 'SP_STAT_FIDELITY_BY_CLIENTE_WITH_DA"& _ 
                            "TE_FILTRATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.CODPOSTAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdenominazioneNull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.denominazioneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdenominazioneNull()
            Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.denominazioneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsvaloreNull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.valoreColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetvaloreNull()
            Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.valoreColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsunitaNull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.unitaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetunitaNull()
            Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.unitaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstipoNull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.tipoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettipoNull()
            Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.tipoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsbarcodeNull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.barcodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetbarcodeNull()
            Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.barcodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssommaBonusAutomaticaNull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.sommaBonusAutomaticaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsommaBonusAutomaticaNull()
            Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.sommaBonusAutomaticaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODOPERATORENull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.CODOPERATOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODOPERATORENull()
            Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.CODOPERATOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODPOSTAZIONENull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.CODPOSTAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODPOSTAZIONENull()
            Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.CODPOSTAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_READ_ORDINERowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SP_READ_ORDINERow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SP_READ_ORDINERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SP_READ_ORDINERow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_GET_CARTA_VALORI_EMESSARowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SP_GET_CARTA_VALORI_EMESSARow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SP_GET_CARTA_VALORI_EMESSARow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SP_GET_CARTA_VALORI_EMESSARow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_GET_U88_PATENTINORowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SP_GET_U88_PATENTINORow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SP_GET_U88_PATENTINORow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SP_GET_U88_PATENTINORow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_GET_DDT_EMESSIRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SP_GET_DDT_EMESSIRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SP_GET_DDT_EMESSIRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SP_GET_DDT_EMESSIRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_GET_FATTURA_EMESSARowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SP_GET_FATTURA_EMESSARow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SP_GET_FATTURA_EMESSARow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SP_GET_FATTURA_EMESSARow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_GET_RICEVUTA_FISCALERowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SP_GET_RICEVUTA_FISCALERow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SP_GET_RICEVUTA_FISCALERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SP_GET_RICEVUTA_FISCALERow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_READ_FATTURA_DIFFERITARowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SP_READ_FATTURA_DIFFERITARow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SP_READ_FATTURA_DIFFERITARow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SP_READ_FATTURA_DIFFERITARow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONERowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONERow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONERow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
