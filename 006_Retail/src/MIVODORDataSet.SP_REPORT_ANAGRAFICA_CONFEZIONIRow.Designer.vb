Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_READ_OPERATORI_INGRESSIUSCITERow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTIPONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_OPERATORI_INGRESSIUSCITE.TIPOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTIPONull()
            Me(Me.tableSP_READ_OPERATORI_INGRESSIUSCITE.TIPOColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_GET_DDTRow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_GET_DDT As SP_GET_DDTDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_GET_DDT = CType(Me.Table,SP_GET_DDTDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Codice() As String
            Get
                Return CType(Me(Me.tableSP_GET_DDT.CodiceColumn),String)
            End Get
            Set
                Me(Me.tableSP_GET_DDT.CodiceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Descrizione() As String
            Get
                Return CType(Me(Me.tableSP_GET_DDT.DescrizioneColumn),String)
            End Get
            Set
                Me(Me.tableSP_GET_DDT.DescrizioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property U_M_() As String
            Get
                Return CType(Me(Me.tableSP_GET_DDT.U_M_Column),String)
            End Get
            Set
                Me(Me.tableSP_GET_DDT.U_M_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Q_tà_EVASA() As Double
            Get
                Return CType(Me(Me.tableSP_GET_DDT.Q_tà_EVASAColumn),Double)
            End Get
            Set
                Me(Me.tableSP_GET_DDT.Q_tà_EVASAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_UNITARIO() As Double
            Get
                Return CType(Me(Me.tableSP_GET_DDT.PREZZO_UNITARIOColumn),Double)
            End Get
            Set
                Me(Me.tableSP_GET_DDT.PREZZO_UNITARIOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALE() As Double
            Get
                Return CType(Me(Me.tableSP_GET_DDT.TOTALEColumn),Double)
            End Get
            Set
                Me(Me.tableSP_GET_DDT.TOTALEColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_REPORT_ANAGRAFICA_CONFEZIONIRow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_REPORT_ANAGRAFICA_CONFEZIONI As SP_REPORT_ANAGRAFICA_CONFEZIONIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI = CType(Me.Table,SP_REPORT_ANAGRAFICA_CONFEZIONIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODCONFOR() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.CODCONFORColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODCONFOR' nella tabella 'SP_REPORT_ANAGRAFICA_CONFEZIO"& _ 
                            "NI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.CODCONFORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DENOMINAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.DENOMINAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DENOMINAZIONE' nella tabella 'SP_REPORT_ANAGRAFICA_CONF"& _ 
                            "EZIONI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.DENOMINAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MARCA() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.MARCAColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.MARCAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UDMACQUISTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.UDMACQUISTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UDMACQUISTO' nella tabella 'SP_REPORT_ANAGRAFICA_CONFEZ"& _ 
                            "IONI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.UDMACQUISTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRZACQ() As Double
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.PRZACQColumn),Double)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.PRZACQColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRZVEN() As Double
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.PRZVENColumn),Double)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.PRZVENColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BARCODE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.BARCODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'BARCODE' nella tabella 'SP_REPORT_ANAGRAFICA_CONFEZIONI"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.BARCODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IVA() As Byte
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.IVAColumn),Byte)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.IVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CATEGORIA() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.CATEGORIAColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.CATEGORIAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GRUPPO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.GRUPPOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'GRUPPO' nella tabella 'SP_REPORT_ANAGRAFICA_CONFEZIONI'"& _ 
                            " è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.GRUPPOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SETTORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.SETTOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SETTORE' nella tabella 'SP_REPORT_ANAGRAFICA_CONFEZIONI"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.SETTOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODCONFORNull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.CODCONFORColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODCONFORNull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.CODCONFORColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDENOMINAZIONENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.DENOMINAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDENOMINAZIONENull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.DENOMINAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUDMACQUISTONull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.UDMACQUISTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUDMACQUISTONull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.UDMACQUISTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBARCODENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.BARCODEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBARCODENull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.BARCODEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGRUPPONull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.GRUPPOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGRUPPONull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.GRUPPOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSETTORENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.SETTOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSETTORENull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.SETTOREColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_REPORT_ANAGRAFICA_MARCHERow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_REPORT_ANAGRAFICA_MARCHE As SP_REPORT_ANAGRAFICA_MARCHEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_REPORT_ANAGRAFICA_MARCHE = CType(Me.Table,SP_REPORT_ANAGRAFICA_MARCHEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_MARCHE.CODICEColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_MARCHE.CODICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DENOMINAZIONE() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_MARCHE.DENOMINAZIONEColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_MARCHE.DENOMINAZIONEColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_REPORT_ANAGRAFICA_BANCHERow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_REPORT_ANAGRAFICA_BANCHE As SP_REPORT_ANAGRAFICA_BANCHEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_REPORT_ANAGRAFICA_BANCHE = CType(Me.Table,SP_REPORT_ANAGRAFICA_BANCHEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODBANCA() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_BANCHE.CODBANCAColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_BANCHE.CODBANCAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DENOMINAZIONE() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_BANCHE.DENOMINAZIONEColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_BANCHE.DENOMINAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CITTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_BANCHE.CITTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CITTA' nella tabella 'SP_REPORT_ANAGRAFICA_BANCHE' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_BANCHE.CITTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ABI() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_BANCHE.ABIColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_BANCHE.ABIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCITTANull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_BANCHE.CITTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCITTANull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_BANCHE.CITTAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_REPORT_ANAGRAFICA_AGENZIERow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_REPORT_ANAGRAFICA_AGENZIE As SP_REPORT_ANAGRAFICA_AGENZIEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_REPORT_ANAGRAFICA_AGENZIE = CType(Me.Table,SP_REPORT_ANAGRAFICA_AGENZIEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODAGENZIA() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.CODAGENZIAColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.CODAGENZIAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DENOMINAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.DENOMINAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DENOMINAZIONE' nella tabella 'SP_REPORT_ANAGRAFICA_AGENZ"& _ 
                            "IE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.DENOMINAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VIA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.VIAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'VIA' nella tabella 'SP_REPORT_ANAGRAFICA_AGENZIE' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.VIAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FRAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.FRAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FRAZIONE' nella tabella 'SP_REPORT_ANAGRAFICA_AGENZIE' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.FRAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CITTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.CITTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CITTA' nella tabella 'SP_REPORT_ANAGRAFICA_AGENZIE' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.CITTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PROVINCIA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.PROVINCIAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PROVINCIA' nella tabella 'SP_REPORT_ANAGRAFICA_AGENZIE' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.PROVINCIAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CAP() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.CAPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CAP' nella tabella 'SP_REPORT_ANAGRAFICA_AGENZIE' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.CAPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODBANCA() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.CODBANCAColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.CODBANCAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDENOMINAZIONENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.DENOMINAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDENOMINAZIONENull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.DENOMINAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVIANull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.VIAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVIANull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.VIAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFRAZIONENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.FRAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFRAZIONENull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.FRAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCITTANull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.CITTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCITTANull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.CITTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPROVINCIANull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.PROVINCIAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPROVINCIANull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.PROVINCIAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCAPNull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.CAPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCAPNull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.CAPColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SP_REPORT_ANAGRAFICA_FORNITORIRow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_REPORT_ANAGRAFICA_FORNITORI As SP_REPORT_ANAGRAFICA_FORNITORIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_REPORT_ANAGRAFICA_FORNITORI = CType(Me.Table,SP_REPORT_ANAGRAFICA_FORNITORIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.CODICEColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.CODICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DENOMINAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.DENOMINAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DENOMINAZIONE' nella tabella 'SP_REPORT_ANAGRAFICA_FORNI"& _ 
                            "TORI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.DENOMINAZIONEColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
