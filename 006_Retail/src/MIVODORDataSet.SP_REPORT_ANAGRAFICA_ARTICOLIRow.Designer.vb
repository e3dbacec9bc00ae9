Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_REPORT_ANAGRAFICA_CLIENTIRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TELEFONO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.TELEFONOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TELEFONO' nella tabella 'SP_REPORT_ANAGRAFICA_CLIENTI"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.TELEFONOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FAX() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.FAXColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FAX' nella tabella 'SP_REPORT_ANAGRAFICA_CLIENTI' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.FAXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CELLULARE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.CELLULAREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CELLULARE' nella tabella 'SP_REPORT_ANAGRAFICA_CLIEN"& _ 
                            "TI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.CELLULAREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.MAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'MAIL' nella tabella 'SP_REPORT_ANAGRAFICA_CLIENTI' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.MAILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WEB() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.WEBColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'WEB' nella tabella 'SP_REPORT_ANAGRAFICA_CLIENTI' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.WEBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SCOMAG() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.SCOMAGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SCOMAG' nella tabella 'SP_REPORT_ANAGRAFICA_CLIENTI' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.SCOMAGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDENOMINAZIONENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.DENOMINAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDENOMINAZIONENull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.DENOMINAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsINDIRIZZONull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.INDIRIZZOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetINDIRIZZONull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.INDIRIZZOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCITTANull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.CITTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCITTANull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.CITTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODFISCNull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.CODFISCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODFISCNull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.CODFISCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPIVANull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.PIVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPIVANull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.PIVAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTELEFONONull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.TELEFONOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTELEFONONull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.TELEFONOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFAXNull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.FAXColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFAXNull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.FAXColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCELLULARENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.CELLULAREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCELLULARENull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.CELLULAREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMAILNull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.MAILColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMAILNull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.MAILColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWEBNull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.WEBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWEBNull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.WEBColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSCOMAGNull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.SCOMAGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSCOMAGNull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.SCOMAGColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>Represents strongly named DataRow class.</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_REPORT_ANAGRAFICA_ARTICOLIRow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_REPORT_ANAGRAFICA_ARTICOLI As SP_REPORT_ANAGRAFICA_ARTICOLIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI = CType(Me.Table,SP_REPORT_ANAGRAFICA_ARTICOLIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODARTFOR() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.CODARTFORColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODARTFOR' nella tabella 'SP_REPORT_ANAGRAFICA_ARTICO"& _ 
                            "LI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.CODARTFORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DENOMINAZIONE() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.DENOMINAZIONEColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.DENOMINAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MARCA() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.MARCAColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.MARCAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UDMACQUISTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.UDMACQUISTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UDMACQUISTO' nella tabella 'SP_REPORT_ANAGRAFICA_ARTI"& _ 
                            "COLI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.UDMACQUISTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PESO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.PESOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PESO' nella tabella 'SP_REPORT_ANAGRAFICA_ARTICOLI' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.PESOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRZACQ() As Double
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.PRZACQColumn),Double)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.PRZACQColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRZVEN() As Double
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.PRZVENColumn),Double)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.PRZVENColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BARCODE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.BARCODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'BARCODE' nella tabella 'SP_REPORT_ANAGRAFICA_ARTICOL"& _ 
                            "I' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.BARCODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IVA() As Byte
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.IVAColumn),Byte)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.IVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CATEGORIA() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.CATEGORIAColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.CATEGORIAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GRUPPO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.GRUPPOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'GRUPPO' nella tabella 'SP_REPORT_ANAGRAFICA_ARTICOLI"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.GRUPPOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SETTORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.SETTOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SETTORE' nella tabella 'SP_REPORT_ANAGRAFICA_ARTICOLI"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.SETTOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODARTFORNull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.CODARTFORColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODARTFORNull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.CODARTFORColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUDMACQUISTONull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.UDMACQUISTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUDMACQUISTONull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.UDMACQUISTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPESONull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.PESOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPESONull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.PESOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBARCODENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.BARCODEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBARCODENull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.BARCODEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGRUPPONull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.GRUPPOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGRUPPONull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.GRUPPOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSETTORENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.SETTOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSETTORENull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.SETTOREColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>Represents strongly named DataRow class.</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_REPORT_ANAGRAFICA_EMITTENTIBPRow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_REPORT_ANAGRAFICA_EMITTENTIBP As SP_REPORT_ANAGRAFICA_EMITTENTIBPDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP = CType(Me.Table,SP_REPORT_ANAGRAFICA_EMITTENTIBPDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.CODICEColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.CODICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DENOMINAZIONE() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.DENOMINAZIONEColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.DENOMINAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COGNOME() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.COGNOMEColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.COGNOMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOME() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.NOMEColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.NOMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property INDIRIZZO() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.INDIRIZZOColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.INDIRIZZOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CITTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.CITTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CITTA' nella tabella 'SP_REPORT_ANAGRAFICA_EMITTENTIB"& _ 
                            "P' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.CITTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODFISC() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.CODFISCColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.CODFISCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PIVA() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.PIVAColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.PIVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TELEFONO() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.TELEFONOColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.TELEFONOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FAX() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.FAXColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.FAXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CELLULARE() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.CELLULAREColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.CELLULAREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MAIL() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.MAILColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.MAILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WEB() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.WEBColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.WEBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SCOMAG() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.SCOMAGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SCOMAG' nella tabella 'SP_REPORT_ANAGRAFICA_EMITTENTIB"& _ 
                            "P' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.SCOMAGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCITTANull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.CITTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCITTANull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.CITTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSCOMAGNull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.SCOMAGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSCOMAGNull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.SCOMAGColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>Represents strongly named DataRow class.</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA As SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLADataTable
        
    End Class
    
End Class
