Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_STAT_VENDITE_WITH_FIDELITYRow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_STAT_VENDITE_WITH_FIDELITY As SP_STAT_VENDITE_WITH_FIDELITYDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTAVENDUTA() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.QTAVENDUTAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTAVENDUTA' nella tabella 'SP_STAT_VENDITE_WITH_FIDELITY' è" & _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.QTAVENDUTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_IVATO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.PREZZO_IVATOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO IVATO' nella tabella 'SP_STAT_VENDITE_WITH_FIDELITY'"& _ 
                            " è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.PREZZO_IVATOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_NETTO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.PREZZO_NETTOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO NETTO' nella tabella 'SP_STAT_VENDITE_WITH_FIDELITY'"& _ 
                            " è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.PREZZO_NETTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_QUANTITA() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.PREZZO_QUANTITAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO QUANTITA' nella tabella 'SP_STAT_VENDITE_WITH_FIDELITY'"& _ 
                            " è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.PREZZO_QUANTITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATA() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.DATAColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DATA' nella tabella 'SP_STAT_VENDITE_WITH_FIDELITY' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.DATAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODFIDELITYNull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.CODFIDELITYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODFIDELITYNull()
            Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.CODFIDELITYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODICE_PRODOTTONull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.CODICE_PRODOTTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODICE_PRODOTTONull()
            Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.CODICE_PRODOTTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsU_M__VENDITANull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.U_M__VENDITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetU_M__VENDITANull()
            Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.U_M__VENDITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTAVENDUTANull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.QTAVENDUTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTAVENDUTANull()
            Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.QTAVENDUTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZO_IVATONull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.PREZZO_IVATOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZO_IVATONull()
            Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.PREZZO_IVATOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZO_NETTONull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.PREZZO_NETTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZO_NETTONull()
            Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.PREZZO_NETTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZO_QUANTITANull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.PREZZO_QUANTITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZO_QUANTITANull()
            Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.PREZZO_QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATANull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.DATAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATANull()
            Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.DATAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_STAT_FIDELITY_BY_CLIENTERow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_STAT_FIDELITY_BY_CLIENTE As SP_STAT_FIDELITY_BY_CLIENTEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_STAT_FIDELITY_BY_CLIENTE = CType(Me.Table,SP_STAT_FIDELITY_BY_CLIENTEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DENOMINAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE.DENOMINAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DENOMINAZIONE' nella tabella 'SP_STAT_FIDELITY_BY_CLIENTE'"& _ 
                            " è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE.DENOMINAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODFIDELITYCARDS() As String
            Get
                Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE.CODFIDELITYCARDSColumn),String)
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE.CODFIDELITYCARDSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BARCODE() As String
            Get
                Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE.BARCODEColumn),String)
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE.BARCODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BARCODE2D() As String
            Get
                Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE.BARCODE2DColumn),String)
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE.BARCODE2DColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IMPRONTABIOMETRICA() As String
            Get
                Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE.IMPRONTABIOMETRICAColumn),String)
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE.IMPRONTABIOMETRICAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VALORECORRENTE() As Decimal
            Get
                Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE.VALORECORRENTEColumn),Decimal)
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE.VALORECORRENTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FIDOMASSIMO() As Double
            Get
                Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE.FIDOMASSIMOColumn),Double)
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE.FIDOMASSIMOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UNITA() As String
            Get
                Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE.UNITAColumn),String)
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE.UNITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TIPO() As String
            Get
                Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE.TIPOColumn),String)
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE.TIPOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALEACQUISTI() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE.TOTALEACQUISTIColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALEACQUISTI' nella tabella 'SP_STAT_FIDELITY_BY_CLIENTE' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE.TOTALEACQUISTIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDENOMINAZIONENull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_FIDELITY_BY_CLIENTE.DENOMINAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDENOMINAZIONENull()
            Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE.DENOMINAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALEACQUISTINull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_FIDELITY_BY_CLIENTE.TOTALEACQUISTIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALEACQUISTINull()
            Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE.TOTALEACQUISTIColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE As SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE = CType(Me.Table,SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODFIDELITYCARDS() As String
            Get
                Return CType(Me(Me.tableSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE.CODFIDELITYCARDSColumn),String)
            End Get
            Set
                Me(Me.tableSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE.CODFIDELITYCARDSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Return CType(Me(Me.tableSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE.DESCRIZIONEColumn),String)
            End Get
            Set
                Me(Me.tableSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VALOREPRECEDENTE() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE.VALOREPRECEDENTEColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'VALOREPRECEDENTE' nella tabella 'SP_STAT_MOVIMENTI_FIDELITY"& _ 
                            "_BY_CLIENTE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE.VALOREPRECEDENTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VARIAZIONE() As Double
            Get
                Return CType(Me(Me.tableSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE.VARIAZIONEColumn),Double)
            End Get
            Set
                Me(Me.tableSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE.VARIAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VALORECORRENTE() As Decimal
            Get
                Return CType(Me(Me.tableSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE.VALORECORRENTEColumn),Decimal)
            End Get
            Set
                Me(Me.tableSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE.VALORECORRENTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATAULTIMOAGGIORNAMENTO() As Date
            Get
                Return CType(Me(Me.tableSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE.DATAULTIMOAGGIORNAMENTOColumn),Date)
            End Get
            Set
                Me(Me.tableSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE.DATAULTIMOAGGIORNAMENTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVALOREPRECEDENTENull() As Boolean
            Return Me.IsNull(Me.tableSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE.VALOREPRECEDENTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVALOREPRECEDENTENull()
            Me(Me.tableSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE.VALOREPRECEDENTEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE = CType(Me.Table,SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE_PRODOTTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.CODICE_PRODOTTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODICE PRODOTTO' nella tabella 'SP_READ_VENDITA_ARTICOLICONF"& _ 
                            "EZIONI_IN_RANGE_DATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.CODICE_PRODOTTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'SP_READ_VENDITA_ARTICOLICONFEZI"& _ 
                            "ONI_IN_RANGE_DATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property U_M__VENDITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.U_M__VENDITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'U_M_ VENDITA' nella tabella 'SP_READ_VENDITA_ARTICOLICONFE"& _ 
                            "ZIONI_IN_RANGE_DATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.U_M__VENDITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTAVENDUTA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.QTAVENDUTAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTAVENDUTA' nella tabella 'SP_READ_VENDITA_ARTICOLICONFEZI"& _ 
                            "ONI_IN_RANGE_DATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.QTAVENDUTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_IVATO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.PREZZO_IVATOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO IVATO' nella tabella 'SP_READ_VENDITA_ARTICOLICONFEZ"& _ 
                            "IONI_IN_RANGE_DATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.PREZZO_IVATOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_NETTO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.PREZZO_NETTOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO NETTO' nella tabella 'SP_READ_VENDITA_ARTICOLICONFEZ"& _ 
                            "IONI_IN_RANGE_DATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.PREZZO_NETTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_QUANTITA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.PREZZO_QUANTITAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO QUANTITA' nella tabella 'SP_READ_VENDITA_ARTICOLICO"& _ 
                            "NFEZIONI_IN_RANGE_DATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.PREZZO_QUANTITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODICE_PRODOTTONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.CODICE_PRODOTTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODICE_PRODOTTONull()
            Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.CODICE_PRODOTTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsU_M__VENDITANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.U_M__VENDITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetU_M__VENDITANull()
            Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.U_M__VENDITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTAVENDUTANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.QTAVENDUTAColumn)
        End Function
        
    End Class
    
End Class
