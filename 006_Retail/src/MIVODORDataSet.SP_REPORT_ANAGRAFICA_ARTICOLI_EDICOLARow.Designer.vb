Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA = CType(Me.Table,SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLADataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODINFORETE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.CODINFORETEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODINFORETE' nella tabella 'SP_REPORT_ANAGRAFICA_ARTICOLI_"& _ 
                            "EDICOLA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.CODINFORETEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DENOMINAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.DENOMINAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DENOMINAZIONE' nella tabella 'SP_REPORT_ANAGRAFICA_ARTICOL"& _ 
                            "I_EDICOLA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.DENOMINAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SOTTOTITOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.SOTTOTITOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SOTTOTITOLO' nella tabella 'SP_REPORT_ANAGRAFICA_ARTICOL"& _ 
                            "I_EDICOLA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.SOTTOTITOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BARCODE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.BARCODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'BARCODE' nella tabella 'SP_REPORT_ANAGRAFICA_ARTICOLI_EDI"& _ 
                            "COLA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.BARCODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property USCITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.USCITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'USCITA' nella tabella 'SP_REPORT_ANAGRAFICA_ARTICOLI_EDIC"& _ 
                            "OLA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.USCITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRZVEN() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.PRZVENColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PRZVEN' nella tabella 'SP_REPORT_ANAGRAFICA_ARTICOLI_EDI"& _ 
                            "COLA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.PRZVENColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATAPUBBLICAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.DATAPUBBLICAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DATAPUBBLICAZIONE' nella tabella 'SP_REPORT_ANAGRAFICA_A"& _ 
                            "RTICOLI_EDICOLA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.DATAPUBBLICAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODINFORETENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.CODINFORETEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODINFORETENull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.CODINFORETEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDENOMINAZIONENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.DENOMINAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDENOMINAZIONENull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.DENOMINAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSOTTOTITOLONull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.SOTTOTITOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSOTTOTITOLONull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.SOTTOTITOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBARCODENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.BARCODEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBARCODENull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.BARCODEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUSCITANull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.USCITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUSCITANull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.USCITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRZVENNull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.PRZVENColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRZVENNull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.PRZVENColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATAPUBBLICAZIONENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.DATAPUBBLICAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATAPUBBLICAZIONENull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.DATAPUBBLICAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_READ_ORDINE_LOGISTARow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_READ_ORDINE_LOGISTA As SP_READ_ORDINE_LOGISTADataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_READ_ORDINE_LOGISTA = CType(Me.Table,SP_READ_ORDINE_LOGISTADataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AAMS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINE_LOGISTA.AAMSColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'AAMS' nella tabella 'SP_READ_ORDINE_LOGISTA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINE_LOGISTA.AAMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Quantita() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINE_LOGISTA.QuantitaColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Quantita' nella tabella 'SP_READ_ORDINE_LOGISTA' è DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINE_LOGISTA.QuantitaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAAMSNull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINE_LOGISTA.AAMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAAMSNull()
            Me(Me.tableSP_READ_ORDINE_LOGISTA.AAMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQuantitaNull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINE_LOGISTA.QuantitaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQuantitaNull()
            Me(Me.tableSP_READ_ORDINE_LOGISTA.QuantitaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_STATISTICA_SUB_VENDITE_DETTAGLIATERow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE As SP_STATISTICA_SUB_VENDITE_DETTAGLIATEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE = CType(Me.Table,SP_STATISTICA_SUB_VENDITE_DETTAGLIATEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'SP_STATISTICA_SUB_VENDITE_DETT"& _ 
                            "AGLIATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE.PREZZOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO' nella tabella 'SP_STATISTICA_SUB_VENDITE_DETTAGLIA"& _ 
                            "TE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE.PREZZOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DURATA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE.DURATAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DURATA' nella tabella 'SP_STATISTICA_SUB_VENDITE_DETTAGLIA"& _ 
                            "TE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE.DURATAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QUANTITA() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE.QUANTITAColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QUANTITA' nella tabella 'SP_STATISTICA_SUB_VENDITE_DETTAGL"& _ 
                            "IATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE.QUANTITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALERIGA() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE.TOTALERIGAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALERIGA' nella tabella 'SP_STATISTICA_SUB_VENDITE_DETTA"& _ 
                            "GLIATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE.TOTALERIGAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODIMPEGNO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE.CODIMPEGNOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODIMPEGNO' nella tabella 'SP_STATISTICA_SUB_VENDITE_DETT"& _ 
                            "AGLIATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE.CODIMPEGNOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZONull() As Boolean
            Return Me.IsNull(Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE.PREZZOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZONull()
            Me(Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE.PREZZOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDURATANull() As Boolean
            Return Me.IsNull(Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE.DURATAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDURATANull()
            Me(Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE.DURATAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQUANTITANull() As Boolean
            Return Me.IsNull(Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE.QUANTITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQUANTITANull()
            Me(Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE.QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALERIGANull() As Boolean
            Return Me.IsNull(Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE.TOTALERIGAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALERIGANull()
            Me(Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE.TOTALERIGAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODIMPEGNONull() As Boolean
            Return Me.IsNull(Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE.CODIMPEGNOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODIMPEGNONull()
            Me(Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE.CODIMPEGNOColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE As SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE = CType(Me.Table,SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATA() As Date
            Get
                Return CType(Me(Me.tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE.DATAColumn),Date)
            End Get
            Set
                Me(Me.tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE.DATAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IMPEGNO() As String
            Get
                Return CType(Me(Me.tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE.IMPEGNOColumn),String)
            End Get
            Set
                Me(Me.tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE.IMPEGNOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SCO_MAG() As Double
            Get
                Return CType(Me(Me.tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE.SCO_MAGColumn),Double)
            End Get
            Set
                Me(Me.tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE.SCO_MAGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CONVENZIONE() As Double
            Get
                Return CType(Me(Me.tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE.CONVENZIONEColumn),Double)
            End Get
            Set
                Me(Me.tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE.CONVENZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PACCHETTO() As Double
            Get
                Return CType(Me(Me.tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE.PACCHETTOColumn),Double)
            End Get
            Set
                Me(Me.tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE.PACCHETTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IMPORTO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE.IMPORTOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IMPORTO' nella tabella 'SP_STATISTICA_VENDITA_SPIAGGIA_IN_"& _ 
                            "RANGE_DATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE.IMPORTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CLIENTE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE.CLIENTEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CLIENTE' nella tabella 'SP_STATISTICA_VENDITA_SPIAGGIA_IN_R"& _ 
                            "ANGE_DATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE.CLIENTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIMPORTONull() As Boolean
            Return Me.IsNull(Me.tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE.IMPORTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIMPORTONull()
            Me(Me.tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE.IMPORTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCLIENTENull() As Boolean
            Return Me.IsNull(Me.tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE.CLIENTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCLIENTENull()
            Me(Me.tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE.CLIENTEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE As SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE = CType(Me.Table,SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATEDataTable)
        End Sub
        
    End Class
    
End Class
