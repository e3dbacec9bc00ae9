Option Strict Off
Option Explicit On

Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_FATTURASEMPLIFICATARow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODICENull()
            Me(Me.tableRPT_FATTURASEMPLIFICATA.CODICEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURASEMPLIFICATA.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableRPT_FATTURASEMPLIFICATA.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQUANTITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURASEMPLIFICATA.QUANTITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQUANTITANull()
            Me(Me.tableRPT_FATTURASEMPLIFICATA.QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUDMNull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURASEMPLIFICATA.UDMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUDMNull()
            Me(Me.tableRPT_FATTURASEMPLIFICATA.UDMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREUNINull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURASEMPLIFICATA.PREUNIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREUNINull()
            Me(Me.tableRPT_FATTURASEMPLIFICATA.PREUNIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVARRIGONull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURASEMPLIFICATA.VARRIGOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVARRIGONull()
            Me(Me.tableRPT_FATTURASEMPLIFICATA.VARRIGOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTRIGONull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURASEMPLIFICATA.TOTRIGOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTRIGONull()
            Me(Me.tableRPT_FATTURASEMPLIFICATA.TOTRIGOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIVANull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURASEMPLIFICATA.IVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIVANull()
            Me(Me.tableRPT_FATTURASEMPLIFICATA.IVAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOTENull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURASEMPLIFICATA.NOTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOTENull()
            Me(Me.tableRPT_FATTURASEMPLIFICATA.NOTEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_FATTURADETTAGLIATARow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_FATTURADETTAGLIATA As RPT_FATTURADETTAGLIATADataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_FATTURADETTAGLIATA = CType(Me.Table,RPT_FATTURADETTAGLIATADataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURADETTAGLIATA.CODICEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODICE' nella tabella 'RPT_FATTURADETTAGLIATA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURADETTAGLIATA.CODICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURADETTAGLIATA.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'RPT_FATTURADETTAGLIATA' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURADETTAGLIATA.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QUANTITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURADETTAGLIATA.QUANTITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QUANTITA' nella tabella 'RPT_FATTURADETTAGLIATA' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURADETTAGLIATA.QUANTITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UDM() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURADETTAGLIATA.UDMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UDM' nella tabella 'RPT_FATTURADETTAGLIATA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURADETTAGLIATA.UDMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREUNI() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURADETTAGLIATA.PREUNIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREUNI' nella tabella 'RPT_FATTURADETTAGLIATA' è DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURADETTAGLIATA.PREUNIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VARRIGO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURADETTAGLIATA.VARRIGOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'VARRIGO' nella tabella 'RPT_FATTURADETTAGLIATA' è DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURADETTAGLIATA.VARRIGOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTRIGO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURADETTAGLIATA.TOTRIGOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTRIGO' nella tabella 'RPT_FATTURADETTAGLIATA' è DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURADETTAGLIATA.TOTRIGOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IVA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURADETTAGLIATA.IVAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IVA' nella tabella 'RPT_FATTURADETTAGLIATA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURADETTAGLIATA.IVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOTE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURADETTAGLIATA.NOTEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NOTE' nella tabella 'RPT_FATTURADETTAGLIATA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURADETTAGLIATA.NOTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODICENull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURADETTAGLIATA.CODICEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODICENull()
            Me(Me.tableRPT_FATTURADETTAGLIATA.CODICEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURADETTAGLIATA.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableRPT_FATTURADETTAGLIATA.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQUANTITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURADETTAGLIATA.QUANTITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQUANTITANull()
            Me(Me.tableRPT_FATTURADETTAGLIATA.QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUDMNull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURADETTAGLIATA.UDMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUDMNull()
            Me(Me.tableRPT_FATTURADETTAGLIATA.UDMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREUNINull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURADETTAGLIATA.PREUNIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREUNINull()
            Me(Me.tableRPT_FATTURADETTAGLIATA.PREUNIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVARRIGONull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURADETTAGLIATA.VARRIGOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVARRIGONull()
            Me(Me.tableRPT_FATTURADETTAGLIATA.VARRIGOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTRIGONull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURADETTAGLIATA.TOTRIGOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTRIGONull()
            Me(Me.tableRPT_FATTURADETTAGLIATA.TOTRIGOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIVANull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURADETTAGLIATA.IVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIVANull()
            Me(Me.tableRPT_FATTURADETTAGLIATA.IVAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOTENull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURADETTAGLIATA.NOTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOTENull()
            Me(Me.tableRPT_FATTURADETTAGLIATA.NOTEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_RESIRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_RESI As RPT_RESIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_RESI = CType(Me.Table,RPT_RESIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE_PRODOTTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI.CODICE_PRODOTTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODICE PRODOTTO' nella tabella 'RPT_RESI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI.CODICE_PRODOTTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'RPT_RESI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _U_M__VENDITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI._U_M__VENDITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'U.M. VENDITA' nella tabella 'RPT_RESI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI._U_M__VENDITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTAVENDUTA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI.QTAVENDUTAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTAVENDUTA' nella tabella 'RPT_RESI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI.QTAVENDUTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_IVATO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI.PREZZO_IVATOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO IVATO' nella tabella 'RPT_RESI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI.PREZZO_IVATOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_NETTO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI.PREZZO_NETTOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO NETTO' nella tabella 'RPT_RESI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI.PREZZO_NETTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_QUANTITA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI.PREZZO_QUANTITAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO QUANTITA' nella tabella 'RPT_RESI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI.PREZZO_QUANTITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODICE_PRODOTTONull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI.CODICE_PRODOTTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODICE_PRODOTTONull()
            Me(Me.tableRPT_RESI.CODICE_PRODOTTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableRPT_RESI.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_U_M__VENDITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI._U_M__VENDITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_U_M__VENDITANull()
            Me(Me.tableRPT_RESI._U_M__VENDITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTAVENDUTANull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI.QTAVENDUTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTAVENDUTANull()
            Me(Me.tableRPT_RESI.QTAVENDUTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZO_IVATONull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI.PREZZO_IVATOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZO_IVATONull()
            Me(Me.tableRPT_RESI.PREZZO_IVATOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZO_NETTONull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI.PREZZO_NETTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZO_NETTONull()
            Me(Me.tableRPT_RESI.PREZZO_NETTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZO_QUANTITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI.PREZZO_QUANTITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZO_QUANTITANull()
            Me(Me.tableRPT_RESI.PREZZO_QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RPT_FATTUREEMESSERow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_FATTUREEMESSE As RPT_FATTUREEMESSEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_FATTUREEMESSE = CType(Me.Table,RPT_FATTUREEMESSEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODFATTURA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTUREEMESSE.CODFATTURAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODFATTURA' nella tabella 'RPT_FATTUREEMESSE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTUREEMESSE.CODFATTURAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODAZIENDA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTUREEMESSE.CODAZIENDAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODAZIENDA' nella tabella 'RPT_FATTUREEMESSE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTUREEMESSE.CODAZIENDAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUMERO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTUREEMESSE.NUMEROColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NUMERO' nella tabella 'RPT_FATTUREEMESSE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTUREEMESSE.NUMEROColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTUREEMESSE.DATAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DATA' nella tabella 'RPT_FATTUREEMESSE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTUREEMESSE.DATAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODOPERATORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTUREEMESSE.CODOPERATOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODOPERATORE' nella tabella 'RPT_FATTUREEMESSE' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTUREEMESSE.CODOPERATOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTUREEMESSE.TOTALEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALE' nella tabella 'RPT_FATTUREEMESSE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTUREEMESSE.TOTALEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CLIENTE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTUREEMESSE.CLIENTEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CLIENTE' nella tabella 'RPT_FATTUREEMESSE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTUREEMESSE.CLIENTEColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
