Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_REPORT_ANAGRAFICA_VETTORIRow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_REPORT_ANAGRAFICA_VETTORI As SP_REPORT_ANAGRAFICA_VETTORIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPIVANull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.PIVAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTELEFONONull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.TELEFONOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTELEFONONull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.TELEFONOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFAXNull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.FAXColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFAXNull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.FAXColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCELLULARENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.CELLULAREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCELLULARENull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.CELLULAREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMAILNull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.MAILColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMAILNull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.MAILColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTARIFFAVETTORENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.TARIFFAVETTOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTARIFFAVETTORENull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.TARIFFAVETTOREColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SP_REPORT_ANAGRAFICA_TURNIRow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_REPORT_ANAGRAFICA_TURNI As SP_REPORT_ANAGRAFICA_TURNIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_REPORT_ANAGRAFICA_TURNI = CType(Me.Table,SP_REPORT_ANAGRAFICA_TURNIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_TURNI.CODICEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODICE' nella tabella 'SP_REPORT_ANAGRAFICA_TURNI' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_TURNI.CODICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DENOMINAZIONE() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_TURNI.DENOMINAZIONEColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_TURNI.DENOMINAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ORAINIZIO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_TURNI.ORAINIZIOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ORAINIZIO' nella tabella 'SP_REPORT_ANAGRAFICA_TURNI' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_TURNI.ORAINIZIOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ORAFINE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_TURNI.ORAFINEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ORAFINE' nella tabella 'SP_REPORT_ANAGRAFICA_TURNI' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_TURNI.ORAFINEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UTENTE() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_TURNI.UTENTEColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_TURNI.UTENTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREDEFINITO() As Boolean
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_TURNI.PREDEFINITOColumn),Boolean)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_TURNI.PREDEFINITOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODICENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_TURNI.CODICEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODICENull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_TURNI.CODICEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsORAINIZIONull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_TURNI.ORAINIZIOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetORAINIZIONull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_TURNI.ORAINIZIOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsORAFINENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_TURNI.ORAFINEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetORAFINENull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_TURNI.ORAFINEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SP_REPORT_ANAGRAFICA_OPERATORIRow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_REPORT_ANAGRAFICA_OPERATORI As SP_REPORT_ANAGRAFICA_OPERATORIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_REPORT_ANAGRAFICA_OPERATORI = CType(Me.Table,SP_REPORT_ANAGRAFICA_OPERATORIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.CODICEColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.CODICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DENOMINAZIONE() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.DENOMINAZIONEColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.DENOMINAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COGNOME() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.COGNOMEColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.COGNOMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOME() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.NOMEColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.NOMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property INDIRIZZO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.INDIRIZZOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'INDIRIZZO' nella tabella 'SP_REPORT_ANAGRAFICA_OPERATORI"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.INDIRIZZOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CITTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.CITTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CITTA' nella tabella 'SP_REPORT_ANAGRAFICA_OPERATORI' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.CITTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODFISC() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.CODFISCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODFISC' nella tabella 'SP_REPORT_ANAGRAFICA_OPERATORI' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.CODFISCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PIVA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.PIVAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PIVA' nella tabella 'SP_REPORT_ANAGRAFICA_OPERATORI' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.PIVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TELEFONO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.TELEFONOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TELEFONO' nella tabella 'SP_REPORT_ANAGRAFICA_OPERATORI"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.TELEFONOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FAX() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.FAXColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FAX' nella tabella 'SP_REPORT_ANAGRAFICA_OPERATORI' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.FAXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CELLULARE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.CELLULAREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CELLULARE' nella tabella 'SP_REPORT_ANAGRAFICA_OPERATORI"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.CELLULAREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.MAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'MAIL' nella tabella 'SP_REPORT_ANAGRAFICA_OPERATORI' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.MAILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WEB() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.WEBColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'WEB' nella tabella 'SP_REPORT_ANAGRAFICA_OPERATORI' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.WEBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BARCODE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.BARCODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'BARCODE' nella tabella 'SP_REPORT_ANAGRAFICA_OPERATORI'"& _ 
                            " è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.BARCODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsINDIRIZZONull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.INDIRIZZOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetINDIRIZZONull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.INDIRIZZOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCITTANull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.CITTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCITTANull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.CITTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODFISCNull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.CODFISCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODFISCNull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.CODFISCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPIVANull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.PIVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPIVANull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.PIVAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTELEFONONull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.TELEFONOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTELEFONONull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.TELEFONOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFAXNull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.FAXColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFAXNull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.FAXColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCELLULARENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.CELLULAREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCELLULARENull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.CELLULAREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMAILNull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.MAILColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMAILNull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.MAILColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWEBNull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.WEBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWEBNull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.WEBColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBARCODENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.BARCODEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBARCODENull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.BARCODEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SP_REPORT_ANAGRAFICA_CLIENTIRow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_REPORT_ANAGRAFICA_CLIENTI As SP_REPORT_ANAGRAFICA_CLIENTIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_REPORT_ANAGRAFICA_CLIENTI = CType(Me.Table,SP_REPORT_ANAGRAFICA_CLIENTIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.CODICEColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.CODICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DENOMINAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.DENOMINAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DENOMINAZIONE' nella tabella 'SP_REPORT_ANAGRAFICA_CLIEN"& _ 
                            "TI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.DENOMINAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COGNOME() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.COGNOMEColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.COGNOMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOME() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.NOMEColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.NOMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property INDIRIZZO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.INDIRIZZOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'INDIRIZZO' nella tabella 'SP_REPORT_ANAGRAFICA_CLIENTI' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.INDIRIZZOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CITTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.CITTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CITTA' nella tabella 'SP_REPORT_ANAGRAFICA_CLIENTI' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.CITTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODFISC() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.CODFISCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODFISC' nella tabella 'SP_REPORT_ANAGRAFICA_CLIENTI' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.CODFISCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PIVA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.PIVAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PIVA' nella tabella 'SP_REPORT_ANAGRAFICA_CLIENTI' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.PIVAColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
