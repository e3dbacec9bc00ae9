Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONERow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALE_RIGANull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.TOTALE_RIGAColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE As SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE = CType(Me.Table,SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property N_ORDINE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.N_ORDINEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'N_ORDINE' nella tabella 'SP_READ_ORDINI_ESTERNI_IN_SPEDI"& _ 
                            "ZIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.N_ORDINEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FORNITORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.FORNITOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FORNITORE' nella tabella 'SP_READ_ORDINI_ESTERNI_IN_SPED"& _ 
                            "IZIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.FORNITOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OPERATORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.OPERATOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'OPERATORE' nella tabella 'SP_READ_ORDINI_ESTERNI_IN_SPED"& _ 
                            "IZIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.OPERATOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_ARTICOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.COD_ARTICOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'COD_ARTICOLO' nella tabella 'SP_READ_ORDINI_ESTERNI_IN_S"& _ 
                            "PEDIZIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.COD_ARTICOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRODOTTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.PRODOTTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PRODOTTO' nella tabella 'SP_READ_ORDINI_ESTERNI_IN_SPEDIZI"& _ 
                            "ONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.PRODOTTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UNITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.UNITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UNITA' nella tabella 'SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.UNITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.QTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTA' nella tabella 'SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE'"& _ 
                            " è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.QTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALE_RIGA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.TOTALE_RIGAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALE_RIGA' nella tabella 'SP_READ_ORDINI_ESTERNI_IN_SP"& _ 
                            "EDIZIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.TOTALE_RIGAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsN_ORDINENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.N_ORDINEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetN_ORDINENull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.N_ORDINEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFORNITORENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.FORNITOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFORNITORENull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.FORNITOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOPERATORENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.OPERATOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOPERATORENull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.OPERATOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_ARTICOLONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.COD_ARTICOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_ARTICOLONull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.COD_ARTICOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRODOTTONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.PRODOTTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRODOTTONull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.PRODOTTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUNITANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.UNITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUNITANull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.UNITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.QTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTANull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.QTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALE_RIGANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.TOTALE_RIGAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALE_RIGANull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.TOTALE_RIGAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_READ_ORDINI_ESTERNI_IN_EVASIONERow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE As SP_READ_ORDINI_ESTERNI_IN_EVASIONEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE = CType(Me.Table,SP_READ_ORDINI_ESTERNI_IN_EVASIONEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property N_ORDINE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.N_ORDINEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'N_ORDINE' nella tabella 'SP_READ_ORDINI_ESTERNI_IN_EVASIO"& _ 
                            "NE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.N_ORDINEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FORNITORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.FORNITOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FORNITORE' nella tabella 'SP_READ_ORDINI_ESTERNI_IN_EVASIO"& _ 
                            "NE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.FORNITOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OPERATORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.OPERATOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'OPERATORE' nella tabella 'SP_READ_ORDINI_ESTERNI_IN_EVASIO"& _ 
                            "NE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.OPERATOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_ARTICOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.COD_ARTICOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'COD_ARTICOLO' nella tabella 'SP_READ_ORDINI_ESTERNI_IN_EVAS"& _ 
                            "IONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.COD_ARTICOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRODOTTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.PRODOTTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PRODOTTO' nella tabella 'SP_READ_ORDINI_ESTERNI_IN_EVASIONE"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.PRODOTTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UNITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.UNITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UNITA' nella tabella 'SP_READ_ORDINI_ESTERNI_IN_EVASIONE' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.UNITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.QTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTA' nella tabella 'SP_READ_ORDINI_ESTERNI_IN_EVASIONE' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.QTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALE_RIGA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.TOTALE_RIGAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALE_RIGA' nella tabella 'SP_READ_ORDINI_ESTERNI_IN_EVA"& _ 
                            "SIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.TOTALE_RIGAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsN_ORDINENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.N_ORDINEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetN_ORDINENull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.N_ORDINEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFORNITORENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.FORNITOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFORNITORENull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.FORNITOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOPERATORENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.OPERATOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOPERATORENull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.OPERATOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_ARTICOLONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.COD_ARTICOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_ARTICOLONull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.COD_ARTICOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRODOTTONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.PRODOTTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRODOTTONull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.PRODOTTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUNITANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.UNITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUNITANull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.UNITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.QTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTANull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.QTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALE_RIGANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.TOTALE_RIGAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALE_RIGANull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.TOTALE_RIGAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SP_READ_ORDINI_ESTERNI_DA_SALDARERow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_READ_ORDINI_ESTERNI_DA_SALDARE As SP_READ_ORDINI_ESTERNI_DA_SALDAREDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE = CType(Me.Table,SP_READ_ORDINI_ESTERNI_DA_SALDAREDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property N_ORDINE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.N_ORDINEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'N_ORDINE' nella tabella 'SP_READ_ORDINI_ESTERNI_DA_SALDA"& _ 
                            "RE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.N_ORDINEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FORNITORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.FORNITOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FORNITORE' nella tabella 'SP_READ_ORDINI_ESTERNI_DA_SALDA"& _ 
                            "RE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.FORNITOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OPERATORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.OPERATOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'OPERATORE' nella tabella 'SP_READ_ORDINI_ESTERNI_DA_SALDA"& _ 
                            "RE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.OPERATOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_ARTICOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.COD_ARTICOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'COD_ARTICOLO' nella tabella 'SP_READ_ORDINI_ESTERNI_DA_SA"& _ 
                            "LDARE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.COD_ARTICOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRODOTTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.PRODOTTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PRODOTTO' nella tabella 'SP_READ_ORDINI_ESTERNI_DA_SALDA"& _ 
                            "RE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.PRODOTTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UNITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.UNITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UNITA' nella tabella 'SP_READ_ORDINI_ESTERNI_DA_SALDARE"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.UNITAColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
