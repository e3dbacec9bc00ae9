Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_READ_ORDINI_ESTERNI_DA_SALDARERow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.QTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTA' nella tabella 'SP_READ_ORDINI_ESTERNI_DA_SALDARE' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.QTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALE_RIGA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.TOTALE_RIGAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALE_RIGA' nella tabella 'SP_READ_ORDINI_ESTERNI_DA_S"& _ 
                            "ALDARE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.TOTALE_RIGAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsN_ORDINENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.N_ORDINEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetN_ORDINENull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.N_ORDINEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFORNITORENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.FORNITOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFORNITORENull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.FORNITOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOPERATORENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.OPERATOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOPERATORENull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.OPERATOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_ARTICOLONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.COD_ARTICOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_ARTICOLONull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.COD_ARTICOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRODOTTONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.PRODOTTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRODOTTONull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.PRODOTTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUNITANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.UNITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUNITANull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.UNITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.QTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTANull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.QTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALE_RIGANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.TOTALE_RIGAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALE_RIGANull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.TOTALE_RIGAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_READ_ORDINI_INTERNI_IN_COMPILAZIONERow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE As SP_READ_ORDINI_INTERNI_IN_COMPILAZIONEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE = CType(Me.Table,SP_READ_ORDINI_INTERNI_IN_COMPILAZIONEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property N_ORDINE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.N_ORDINEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'N_ORDINE' nella tabella 'SP_READ_ORDINI_INTERNI_IN_COMP"& _ 
                            "ILAZIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.N_ORDINEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FORNITORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.FORNITOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FORNITORE' nella tabella 'SP_READ_ORDINI_INTERNI_IN_COM"& _ 
                            "PILAZIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.FORNITOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OPERATORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.OPERATOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'OPERATORE' nella tabella 'SP_READ_ORDINI_INTERNI_IN_COMP"& _ 
                            "ILAZIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.OPERATOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_ARTICOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.COD_ARTICOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'COD_ARTICOLO' nella tabella 'SP_READ_ORDINI_INTERNI_IN_C"& _ 
                            "OMPILAZIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.COD_ARTICOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRODOTTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.PRODOTTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PRODOTTO' nella tabella 'SP_READ_ORDINI_INTERNI_IN_COMPI"& _ 
                            "LAZIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.PRODOTTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UNITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.UNITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UNITA' nella tabella 'SP_READ_ORDINI_INTERNI_IN_COMPILAZI"& _ 
                            "ONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.UNITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.QTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTA' nella tabella 'SP_READ_ORDINI_INTERNI_IN_COMPILAZIO"& _ 
                            "NE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.QTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALE_RIGA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.TOTALE_RIGAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALE_RIGA' nella tabella 'SP_READ_ORDINI_INTERNI_IN_CO"& _ 
                            "MPILAZIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.TOTALE_RIGAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsN_ORDINENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.N_ORDINEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetN_ORDINENull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.N_ORDINEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFORNITORENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.FORNITOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFORNITORENull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.FORNITOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOPERATORENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.OPERATOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOPERATORENull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.OPERATOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_ARTICOLONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.COD_ARTICOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_ARTICOLONull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.COD_ARTICOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRODOTTONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.PRODOTTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRODOTTONull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.PRODOTTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUNITANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.UNITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUNITANull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.UNITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.QTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTANull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.QTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALE_RIGANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.TOTALE_RIGAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALE_RIGANull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.TOTALE_RIGAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_READ_ORDINI_INTERNI_IN_SPEDIZIONERow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE As SP_READ_ORDINI_INTERNI_IN_SPEDIZIONEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE = CType(Me.Table,SP_READ_ORDINI_INTERNI_IN_SPEDIZIONEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property N_ORDINE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.N_ORDINEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'N_ORDINE' nella tabella 'SP_READ_ORDINI_INTERNI_IN_SPEDIZ"& _ 
                            "IONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.N_ORDINEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FORNITORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.FORNITOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FORNITORE' nella tabella 'SP_READ_ORDINI_INTERNI_IN_SPED"& _ 
                            "IZIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.FORNITOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OPERATORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.OPERATOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'OPERATORE' nella tabella 'SP_READ_ORDINI_INTERNI_IN_SPED"& _ 
                            "IZIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.OPERATOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_ARTICOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.COD_ARTICOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'COD_ARTICOLO' nella tabella 'SP_READ_ORDINI_INTERNI_IN_S"& _ 
                            "PEDIZIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.COD_ARTICOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRODOTTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.PRODOTTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PRODOTTO' nella tabella 'SP_READ_ORDINI_INTERNI_IN_SPEDIZ"& _ 
                            "IONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.PRODOTTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UNITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.UNITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UNITA' nella tabella 'SP_READ_ORDINI_INTERNI_IN_SPEDIZIO"& _ 
                            "NE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.UNITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.QTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTA' nella tabella 'SP_READ_ORDINI_INTERNI_IN_SPEDIZIONE"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.QTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALE_RIGA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.TOTALE_RIGAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALE_RIGA' nella tabella 'SP_READ_ORDINI_INTERNI_IN_SP"& _ 
                            "EDIZIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.TOTALE_RIGAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsN_ORDINENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.N_ORDINEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetN_ORDINENull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.N_ORDINEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFORNITORENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.FORNITOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFORNITORENull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.FORNITOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOPERATORENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.OPERATOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOPERATORENull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.OPERATOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_ARTICOLONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.COD_ARTICOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_ARTICOLONull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.COD_ARTICOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRODOTTONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.PRODOTTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRODOTTONull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.PRODOTTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUNITANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.UNITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUNITANull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.UNITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.QTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTANull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.QTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALE_RIGANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.TOTALE_RIGAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALE_RIGANull()
            Me(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.TOTALE_RIGAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SP_READ_ORDINI_INTERNI_IN_EVASIONERow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_READ_ORDINI_INTERNI_IN_EVASIONE As SP_READ_ORDINI_INTERNI_IN_EVASIONEDataTable
        
    End Class
    
End Class
