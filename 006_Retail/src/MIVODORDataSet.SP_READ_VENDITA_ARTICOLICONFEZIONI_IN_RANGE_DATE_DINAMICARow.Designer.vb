Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATA() As Date
            Get
                Return CType(Me(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.DATAColumn),Date)
            End Get
            Set
                Me(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.DATAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IMPEGNO() As String
            Get
                Return CType(Me(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.IMPEGNOColumn),String)
            End Get
            Set
                Me(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.IMPEGNOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SCO_MAG() As Double
            Get
                Return CType(Me(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.SCO_MAGColumn),Double)
            End Get
            Set
                Me(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.SCO_MAGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CONVENZIONE() As Double
            Get
                Return CType(Me(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.CONVENZIONEColumn),Double)
            End Get
            Set
                Me(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.CONVENZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PACCHETTO() As Double
            Get
                Return CType(Me(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.PACCHETTOColumn),Double)
            End Get
            Set
                Me(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.PACCHETTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IMPORTO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.IMPORTOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IMPORTO' nella tabella 'SP_STATISTICA_VENDITE_SEMPLIFICATA_SP"& _ 
                            "IAGGIA_IN_RANGE_DATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.IMPORTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTOMBRELLONI() As Double
            Get
                Return CType(Me(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.TOTOMBRELLONIColumn),Double)
            End Get
            Set
                Me(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.TOTOMBRELLONIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTCABINE() As Double
            Get
                Return CType(Me(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.TOTCABINEColumn),Double)
            End Get
            Set
                Me(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.TOTCABINEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTSITI() As Double
            Get
                Return CType(Me(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.TOTSITIColumn),Double)
            End Get
            Set
                Me(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.TOTSITIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTACCESSORI() As Double
            Get
                Return CType(Me(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.TOTACCESSORIColumn),Double)
            End Get
            Set
                Me(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.TOTACCESSORIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTINGRESSI() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.TOTINGRESSIColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTINGRESSI' nella tabella 'SP_STATISTICA_VENDITE_SEMPLIFIC"& _ 
                            "ATA_SPIAGGIA_IN_RANGE_DATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.TOTINGRESSIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIMPORTONull() As Boolean
            Return Me.IsNull(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.IMPORTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIMPORTONull()
            Me(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.IMPORTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTINGRESSINull() As Boolean
            Return Me.IsNull(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.TOTINGRESSIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTINGRESSINull()
            Me(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.TOTINGRESSIColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_REPORT_STAMPA_FIDELITYRow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_REPORT_STAMPA_FIDELITY As SP_REPORT_STAMPA_FIDELITYDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_REPORT_STAMPA_FIDELITY = CType(Me.Table,SP_REPORT_STAMPA_FIDELITYDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BARCODE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_STAMPA_FIDELITY.BARCODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'BARCODE' nella tabella 'SP_REPORT_STAMPA_FIDELITY' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_STAMPA_FIDELITY.BARCODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOME() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_STAMPA_FIDELITY.NOMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NOME' nella tabella 'SP_REPORT_STAMPA_FIDELITY' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_STAMPA_FIDELITY.NOMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COGNOME() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_STAMPA_FIDELITY.COGNOMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'COGNOME' nella tabella 'SP_REPORT_STAMPA_FIDELITY' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_STAMPA_FIDELITY.COGNOMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBARCODENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_STAMPA_FIDELITY.BARCODEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBARCODENull()
            Me(Me.tableSP_REPORT_STAMPA_FIDELITY.BARCODEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOMENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_STAMPA_FIDELITY.NOMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOMENull()
            Me(Me.tableSP_REPORT_STAMPA_FIDELITY.NOMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOGNOMENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_STAMPA_FIDELITY.COGNOMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOGNOMENull()
            Me(Me.tableSP_REPORT_STAMPA_FIDELITY.COGNOMEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICADataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA = CType(Me.Table,SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICADataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE_PRODOTTO() As String
            Get
                Return CType(Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.CODICE_PRODOTTOColumn),String)
            End Get
            Set
                Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.CODICE_PRODOTTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Return CType(Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.DESCRIZIONEColumn),String)
            End Get
            Set
                Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property U_M__VENDITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.U_M__VENDITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'U_M_ VENDITA' nella tabella 'SP_READ_VENDITA_ARTICOLICONF"& _ 
                            "EZIONI_IN_RANGE_DATE_DINAMICA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.U_M__VENDITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTAVENDUTA() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.QTAVENDUTAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTAVENDUTA' nella tabella 'SP_READ_VENDITA_ARTICOLICONFEZIO"& _ 
                            "NI_IN_RANGE_DATE_DINAMICA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.QTAVENDUTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_IVATO() As Double
            Get
                Return CType(Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.PREZZO_IVATOColumn),Double)
            End Get
            Set
                Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.PREZZO_IVATOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_NETTO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.PREZZO_NETTOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO NETTO' nella tabella 'SP_READ_VENDITA_ARTICOLICONFE"& _ 
                            "ZIONI_IN_RANGE_DATE_DINAMICA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.PREZZO_NETTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_QUANTITA() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.PREZZO_QUANTITAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO QUANTITA' nella tabella 'SP_READ_VENDITA_ARTICOLICO"& _ 
                            "NFEZIONI_IN_RANGE_DATE_DINAMICA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.PREZZO_QUANTITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SUDDIVISORE() As String
            Get
                Return CType(Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.SUDDIVISOREColumn),String)
            End Get
            Set
                Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.SUDDIVISOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PESO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.PESOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PESO' nella tabella 'SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_"& _ 
                            "RANGE_DATE_DINAMICA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.PESOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsU_M__VENDITANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.U_M__VENDITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetU_M__VENDITANull()
            Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.U_M__VENDITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTAVENDUTANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.QTAVENDUTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTAVENDUTANull()
            Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.QTAVENDUTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZO_NETTONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.PREZZO_NETTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZO_NETTONull()
            Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.PREZZO_NETTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZO_QUANTITANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.PREZZO_QUANTITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZO_QUANTITANull()
            Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.PREZZO_QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPESONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.PESOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPESONull()
            Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.PESOColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_READ_ATTESTATO_VENDITA_DETTAGLIATORow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_READ_ATTESTATO_VENDITA_DETTAGLIATO As SP_READ_ATTESTATO_VENDITA_DETTAGLIATODataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_READ_ATTESTATO_VENDITA_DETTAGLIATO = CType(Me.Table,SP_READ_ATTESTATO_VENDITA_DETTAGLIATODataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE() As String
            Get
                Return CType(Me(Me.tableSP_READ_ATTESTATO_VENDITA_DETTAGLIATO.CODICEColumn),String)
            End Get
            Set
                Me(Me.tableSP_READ_ATTESTATO_VENDITA_DETTAGLIATO.CODICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATA() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ATTESTATO_VENDITA_DETTAGLIATO.DATAColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DATA' nella tabella 'SP_READ_ATTESTATO_VENDITA_DETTAGLIATO"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ATTESTATO_VENDITA_DETTAGLIATO.DATAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTRIGO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ATTESTATO_VENDITA_DETTAGLIATO.TOTRIGOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTRIGO' nella tabella 'SP_READ_ATTESTATO_VENDITA_DETTAGLI"& _ 
                            "ATO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ATTESTATO_VENDITA_DETTAGLIATO.TOTRIGOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ATTESTATO_VENDITA_DETTAGLIATO.DATAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATANull()
            Me(Me.tableSP_READ_ATTESTATO_VENDITA_DETTAGLIATO.DATAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTRIGONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ATTESTATO_VENDITA_DETTAGLIATO.TOTRIGOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTRIGONull()
            Me(Me.tableSP_READ_ATTESTATO_VENDITA_DETTAGLIATO.TOTRIGOColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SP_READ_ATTESTATO_VENDITA_GENERALERow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_READ_ATTESTATO_VENDITA_GENERALE As SP_READ_ATTESTATO_VENDITA_GENERALEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE = CType(Me.Table,SP_READ_ATTESTATO_VENDITA_GENERALEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE() As String
            Get
                Return CType(Me(Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE.CODICEColumn),String)
            End Get
            Set
                Me(Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE.CODICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATA() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE.DATAColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DATA' nella tabella 'SP_READ_ATTESTATO_VENDITA_GENERALE' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE.DATAColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
