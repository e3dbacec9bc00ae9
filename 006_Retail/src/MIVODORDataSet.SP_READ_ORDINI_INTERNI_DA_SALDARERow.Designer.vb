Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_READ_ORDINI_INTERNI_IN_EVASIONERow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE = CType(Me.Table,SP_READ_ORDINI_INTERNI_IN_EVASIONEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property N_ORDINE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.N_ORDINEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'N_ORDINE' nella tabella 'SP_READ_ORDINI_INTERNI_IN_EVAS"& _ 
                            "IONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.N_ORDINEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FORNITORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.FORNITOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FORNITORE' nella tabella 'SP_READ_ORDINI_INTERNI_IN_E"& _ 
                            "VASIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.FORNITOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OPERATORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.OPERATOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'OPERATORE' nella tabella 'SP_READ_ORDINI_INTERNI_IN_E"& _ 
                            "VASIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.OPERATOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_ARTICOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.COD_ARTICOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'COD_ARTICOLO' nella tabella 'SP_READ_ORDINI_INTERNI_IN_"& _ 
                            "EVASIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.COD_ARTICOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRODOTTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.PRODOTTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PRODOTTO' nella tabella 'SP_READ_ORDINI_INTERNI_IN_EVAS"& _ 
                            "IONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.PRODOTTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UNITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.UNITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UNITA' nella tabella 'SP_READ_ORDINI_INTERNI_IN_EVASIO"& _ 
                            "NE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.UNITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.QTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTA' nella tabella 'SP_READ_ORDINI_INTERNI_IN_EVASIONE"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.QTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALE_RIGA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.TOTALE_RIGAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALE_RIGA' nella tabella 'SP_READ_ORDINI_INTERNI_IN_"& _ 
                            "EVASIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.TOTALE_RIGAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsN_ORDINENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.N_ORDINEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetN_ORDINENull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.N_ORDINEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFORNITORENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.FORNITOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFORNITORENull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.FORNITOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOPERATORENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.OPERATOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOPERATORENull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.OPERATOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_ARTICOLONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.COD_ARTICOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_ARTICOLONull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.COD_ARTICOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRODOTTONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.PRODOTTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRODOTTONull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.PRODOTTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUNITANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.UNITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUNITANull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.UNITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.QTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTANull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.QTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALE_RIGANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.TOTALE_RIGAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALE_RIGANull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.TOTALE_RIGAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_READ_ORDINI_INTERNI_DA_SALDARERow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_READ_ORDINI_INTERNI_DA_SALDARE As SP_READ_ORDINI_INTERNI_DA_SALDAREDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE = CType(Me.Table,SP_READ_ORDINI_INTERNI_DA_SALDAREDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property N_ORDINE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.N_ORDINEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'N_ORDINE' nella tabella 'SP_READ_ORDINI_INTERNI_DA_SAL"& _ 
                            "DARE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.N_ORDINEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FORNITORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.FORNITOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FORNITORE' nella tabella 'SP_READ_ORDINI_INTERNI_DA_SAL"& _ 
                            "DARE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.FORNITOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OPERATORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.OPERATOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'OPERATORE' nella tabella 'SP_READ_ORDINI_INTERNI_DA_SAL"& _ 
                            "DARE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.OPERATOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_ARTICOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.COD_ARTICOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'COD_ARTICOLO' nella tabella 'SP_READ_ORDINI_INTERNI_DA_S"& _ 
                            "ALDARE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.COD_ARTICOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRODOTTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.PRODOTTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PRODOTTO' nella tabella 'SP_READ_ORDINI_INTERNI_DA_SALD"& _ 
                            "ARE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.PRODOTTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UNITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.UNITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UNITA' nella tabella 'SP_READ_ORDINI_INTERNI_DA_SALDARE"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.UNITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.QTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTA' nella tabella 'SP_READ_ORDINI_INTERNI_DA_SALDARE' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.QTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALE_RIGA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.TOTALE_RIGAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALE_RIGA' nella tabella 'SP_READ_ORDINI_INTERNI_DA_S"& _ 
                            "ALDARE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.TOTALE_RIGAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsN_ORDINENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.N_ORDINEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetN_ORDINENull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.N_ORDINEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFORNITORENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.FORNITOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFORNITORENull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.FORNITOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOPERATORENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.OPERATOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOPERATORENull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.OPERATOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_ARTICOLONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.COD_ARTICOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_ARTICOLONull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.COD_ARTICOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRODOTTONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.PRODOTTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRODOTTONull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.PRODOTTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUNITANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.UNITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUNITANull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.UNITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.QTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTANull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.QTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALE_RIGANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.TOTALE_RIGAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALE_RIGANull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.TOTALE_RIGAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_READ_FOR_FATTURAZIONE_BUONIPASTORow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_READ_FOR_FATTURAZIONE_BUONIPASTO As SP_READ_FOR_FATTURAZIONE_BUONIPASTODataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_READ_FOR_FATTURAZIONE_BUONIPASTO = CType(Me.Table,SP_READ_FOR_FATTURAZIONE_BUONIPASTODataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TAGLIO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_FOR_FATTURAZIONE_BUONIPASTO.TAGLIOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TAGLIO' nella tabella 'SP_READ_FOR_FATTURAZIONE_BUONIPAS"& _ 
                            "TO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_FOR_FATTURAZIONE_BUONIPASTO.TAGLIOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTATAGLIO() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_FOR_FATTURAZIONE_BUONIPASTO.QTATAGLIOColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTATAGLIO' nella tabella 'SP_READ_FOR_FATTURAZIONE_BUONIP"& _ 
                            "ASTO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_FOR_FATTURAZIONE_BUONIPASTO.QTATAGLIOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTRIGO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_FOR_FATTURAZIONE_BUONIPASTO.TOTRIGOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTRIGO' nella tabella 'SP_READ_FOR_FATTURAZIONE_BUONIPA"& _ 
                            "STO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_FOR_FATTURAZIONE_BUONIPASTO.TOTRIGOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTAGLIONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_FOR_FATTURAZIONE_BUONIPASTO.TAGLIOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTAGLIONull()
            Me(Me.tableSP_READ_FOR_FATTURAZIONE_BUONIPASTO.TAGLIOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTATAGLIONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_FOR_FATTURAZIONE_BUONIPASTO.QTATAGLIOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTATAGLIONull()
            Me(Me.tableSP_READ_FOR_FATTURAZIONE_BUONIPASTO.QTATAGLIOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTRIGONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_FOR_FATTURAZIONE_BUONIPASTO.TOTRIGOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTRIGONull()
            Me(Me.tableSP_READ_FOR_FATTURAZIONE_BUONIPASTO.TOTRIGOColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SP_READ_OPERATORI_INGRESSIUSCITERow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_READ_OPERATORI_INGRESSIUSCITE As SP_READ_OPERATORI_INGRESSIUSCITEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_READ_OPERATORI_INGRESSIUSCITE = CType(Me.Table,SP_READ_OPERATORI_INGRESSIUSCITEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DENOMINAZIONE() As String
            Get
                Return CType(Me(Me.tableSP_READ_OPERATORI_INGRESSIUSCITE.DENOMINAZIONEColumn),String)
            End Get
            Set
                Me(Me.tableSP_READ_OPERATORI_INGRESSIUSCITE.DENOMINAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TIPO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_OPERATORI_INGRESSIUSCITE.TIPOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TIPO' nella tabella 'SP_READ_OPERATORI_INGRESSIUSCITE' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_OPERATORI_INGRESSIUSCITE.TIPOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATALETTURA() As Date
            Get
                Return CType(Me(Me.tableSP_READ_OPERATORI_INGRESSIUSCITE.DATALETTURAColumn),Date)
            End Get
            Set
                Me(Me.tableSP_READ_OPERATORI_INGRESSIUSCITE.DATALETTURAColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
