' Typed row classes expose each column of a report result set as a named property. Each property
' reads or writes through the DataRow indexer, using the column object held by the row's owning
' typed table, and the getters convert the boxed cell with CType. Each row caches a reference to
' its typed table, cast once in the Friend constructor from Me.Table, and every accessor
' dereferences it. Getters for nullable columns catch the InvalidCastException raised when DBNull
' is converted and rethrow it as a StrongTypingException, so callers test the matching IsXNull
' function before reading and use SetXNull to store DBNull. Option Strict Off leaves the CType
' conversions free to work on late-bound Object values.
Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_REPORT_ANAGRAFICA_FORNITORIRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Reads the COGNOME cell through the DataRow indexer, keyed by the typed table's column
        ''' object, and converts it with CType to String. This getter has no Try wrapper, so a
        ''' DBNull cell surfaces as a bare InvalidCastException rather than the
        ''' StrongTypingException thrown by the guarded getters below.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COGNOME() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.COGNOMEColumn),String)
            End Get
            Set
                ' Assigning through the indexer lets DataRow check the value against the column's
                ' DataType and constraints. For a row already in its table, an Unchanged row
                ' becomes Modified.
                Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.COGNOMEColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unguarded like COGNOME; Me.IsNull with NOMEColumn is the way to check the cell without
        ''' triggering the cast.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOME() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.NOMEColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.NOMEColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unguarded read; a DBNull INDIRIZZO here throws InvalidCastException straight from the
        ''' CType call.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property INDIRIZZO() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.INDIRIZZOColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.INDIRIZZOColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guarded getter. Example: on a row where IsCITTANull() is True, reading CITTA throws
        ''' StrongTypingException; after CITTA = "x" it returns "x" and IsCITTANull() turns False.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CITTA() As String
            Get
                Try 
                    ' Only InvalidCastException is caught. Other failures from the indexer, such
                    ' as DeletedRowInaccessibleException on a deleted row, pass through unchanged.
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.CITTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' The catch variable e becomes the inner exception, so the original cast error
                    ' stays in the chain below the message naming column and table.
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CITTA' nella tabella 'SP_REPORT_ANAGRAFICA_FORNITORI'"& _ 
                            " è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.CITTAColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same guard as CITTA. Pair it with IsCODFISCNull so that a missing value is handled
        ''' without relying on the exception.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODFISC() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.CODFISCColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' The message names the column and the table, so a caught
                    ' StrongTypingException tells which cell was empty.
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODFISC' nella tabella 'SP_REPORT_ANAGRAFICA_FORNITORI' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.CODFISCColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guarded in the same way; a DBNull PIVA cell yields StrongTypingException wrapping the
        ''' cast failure.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PIVA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.PIVAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PIVA' nella tabella 'SP_REPORT_ANAGRAFICA_FORNITORI' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.PIVAColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike the TELEFONO property of the VETTORI row further down, this getter has no DBNull
        ''' guard, so the two row types fail with different exception types on an empty telephone
        ''' cell.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TELEFONO() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.TELEFONOColumn),String)
            End Get
            Set
                ' The setter stores the string as given, and no trimming or format check happens
                ' at this layer.
                Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.TELEFONOColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unguarded, like TELEFONO in this class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FAX() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.FAXColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.FAXColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guarded getter for CELLULARE; check IsCELLULARENull first when the cell may be empty.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CELLULARE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.CELLULAREColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' The message wording matches the other guarded getters; only the column name
                    ' differs.
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CELLULARE' nella tabella 'SP_REPORT_ANAGRAFICA_FORNITO"& _ 
                            "RI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.CELLULAREColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guarded getter; a DBNull MAIL cell raises StrongTypingException, never an empty string.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.MAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'MAIL' nella tabella 'SP_REPORT_ANAGRAFICA_FORNITORI' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.MAILColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guarded getter for WEB, paired with IsWEBNull and SetWEBNull further down.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WEB() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.WEBColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'WEB' nella tabella 'SP_REPORT_ANAGRAFICA_FORNITORI' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.WEBColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataRow.IsNull with a DataColumn returns True when the cell holds DBNull, and it reports
        ''' this without converting the value, so it cannot hit the cast failure.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDENOMINAZIONENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.DENOMINAZIONEColumn)
        End Function
        
        ''' <summary>
        ''' Convert.DBNull is DBNull.Value. Storing it empties the cell, and the column's
        ''' AllowDBNull setting governs whether the assignment is accepted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDENOMINAZIONENull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.DENOMINAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Pairs with the guarded CITTA getter: a True result means reading CITTA would throw.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCITTANull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.CITTAColumn)
        End Function
        
        ''' <summary>
        ''' After this call IsCITTANull returns True until a string is assigned to CITTA again.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCITTANull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.CITTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True exactly when reading CODFISC would throw StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODFISCNull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.CODFISCColumn)
        End Function
        
        ''' <summary>
        ''' Empties CODFISC through the same indexer path as the setter, so change tracking applies
        ''' here as well.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODFISCNull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.CODFISCColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Check before reading PIVA.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPIVANull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.PIVAColumn)
        End Function
        
        ''' <summary>
        ''' Stores DBNull in the PIVA cell.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPIVANull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.PIVAColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test matching the guarded CELLULARE getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCELLULARENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.CELLULAREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCELLULARENull()
            ' Clearing goes through the indexer with DBNull, since there is no nullable String
            ' type to assign through the CELLULARE property.
            Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.CELLULAREColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test matching the guarded MAIL getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMAILNull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.MAILColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMAILNull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.MAILColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test matching the guarded WEB getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWEBNull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.WEBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWEBNull()
            ' After this call, reading WEB throws until a new value is set.
            Me(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.WEBColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_REPORT_ANAGRAFICA_CATEGORIERow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Holds the typed table that owns this row. It is set once by the constructor, so each
        ''' property reaches the typed column objects without recasting Me.Table on every access.
        ''' </summary>
        Private tableSP_REPORT_ANAGRAFICA_CATEGORIE As SP_REPORT_ANAGRAFICA_CATEGORIEDataTable
        
        ''' <summary>
        ''' Friend keeps construction inside the assembly. The DataRowBuilder comes from the
        ''' DataTable when it creates a row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' The base constructor must run first: it binds the row to its table, and Me.Table on
            ' the next line depends on that binding.
            MyBase.New(rb)
            ' CType throws InvalidCastException if the builder belongs to a table of another type,
            ' so a row of this class is always tied to an SP_REPORT_ANAGRAFICA_CATEGORIEDataTable.
            Me.tableSP_REPORT_ANAGRAFICA_CATEGORIE = CType(Me.Table,SP_REPORT_ANAGRAFICA_CATEGORIEDataTable)
        End Sub
        
        ''' <summary>
        ''' Unguarded String read of CODICE; a DBNull cell throws InvalidCastException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CATEGORIE.CODICEColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CATEGORIE.CODICEColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unguarded like CODICE; there is no null-test companion in this class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DENOMINAZIONE() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CATEGORIE.DENOMINAZIONEColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CATEGORIE.DENOMINAZIONEColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' CType to Double on a DBNull cell throws InvalidCastException, unguarded here, so an
        ''' empty AGIO is never read as 0. The setter boxes the Double before the indexer stores it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AGIO() As Double
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CATEGORIE.AGIOColumn),Double)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CATEGORIE.AGIOColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' IVA is typed as String in this row, not as a number, so no numeric conversion happens
        ''' when it is read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IVA() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CATEGORIE.IVAColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CATEGORIE.IVAColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Double read like AGIO; a DBNull cell raises InvalidCastException instead of returning a
        ''' default.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property REPARTOCASSA() As Double
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_CATEGORIE.REPARTOCASSAColumn),Double)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_CATEGORIE.REPARTOCASSAColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_REPORT_ANAGRAFICA_GRUPPIRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed table reference for this row, assigned in the constructor and used by every
        ''' accessor of this class.
        ''' </summary>
        Private tableSP_REPORT_ANAGRAFICA_GRUPPI As SP_REPORT_ANAGRAFICA_GRUPPIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' The base constructor must run first because it binds the row to the table that the
            ' next line reads.
            MyBase.New(rb)
            ' The cast fixes this row to an SP_REPORT_ANAGRAFICA_GRUPPIDataTable; any other table
            ' type makes construction fail with InvalidCastException.
            Me.tableSP_REPORT_ANAGRAFICA_GRUPPI = CType(Me.Table,SP_REPORT_ANAGRAFICA_GRUPPIDataTable)
        End Sub
        
        ''' <summary>
        ''' Unguarded String read; a DBNull CODICE raises InvalidCastException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_GRUPPI.CODICEColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_GRUPPI.CODICEColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guarded getter: a DBNull DENOMINAZIONE is rethrown as StrongTypingException with the
        ''' cast error as inner exception.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DENOMINAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_GRUPPI.DENOMINAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DENOMINAZIONE' nella tabella 'SP_REPORT_ANAGRAFICA_GRUPP"& _ 
                            "I' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_GRUPPI.DENOMINAZIONEColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Returns True when reading DENOMINAZIONE would throw.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDENOMINAZIONENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_GRUPPI.DENOMINAZIONEColumn)
        End Function
        
        ''' <summary>
        ''' Stores DBNull, after which IsDENOMINAZIONENull returns True.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDENOMINAZIONENull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_GRUPPI.DENOMINAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_REPORT_ANAGRAFICA_SETTORIRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed table reference for SETTORI rows, set once in the constructor.
        ''' </summary>
        Private tableSP_REPORT_ANAGRAFICA_SETTORI As SP_REPORT_ANAGRAFICA_SETTORIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' The base constructor binds the row to its table before Me.Table is read below.
            MyBase.New(rb)
            ' The cast ties the row to its typed table and fails with InvalidCastException for any
            ' other table type.
            Me.tableSP_REPORT_ANAGRAFICA_SETTORI = CType(Me.Table,SP_REPORT_ANAGRAFICA_SETTORIDataTable)
        End Sub
        
        ''' <summary>
        ''' Unguarded String read, the same as CODICE in the GRUPPI row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_SETTORI.CODICEColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_SETTORI.CODICEColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guarded getter; example: a row with IsDENOMINAZIONENull() True throws
        ''' StrongTypingException here.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DENOMINAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_SETTORI.DENOMINAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DENOMINAZIONE' nella tabella 'SP_REPORT_ANAGRAFICA_SETTO"& _ 
                            "RI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_SETTORI.DENOMINAZIONEColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Null test without conversion, safe to call before the guarded getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDENOMINAZIONENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_SETTORI.DENOMINAZIONEColumn)
        End Function
        
        ''' <summary>
        ''' Writes DBNull through the indexer, subject to the column's AllowDBNull setting.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDENOMINAZIONENull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_SETTORI.DENOMINAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SP_REPORT_ANAGRAFICA_VETTORIRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Builds a VETTORI row from the DataRowBuilder that its DataTable supplies.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' The base constructor must complete first, since it sets the Table that the next line
            ' casts.
            MyBase.New(rb)
            ' Every VETTORI accessor below dereferences this reference, so it must be assigned
            ' before any property is used.
            Me.tableSP_REPORT_ANAGRAFICA_VETTORI = CType(Me.Table,SP_REPORT_ANAGRAFICA_VETTORIDataTable)
        End Sub
        
        ''' <summary>
        ''' In this row CODICE is guarded, unlike the CODICE properties of the CATEGORIE, GRUPPI and
        ''' SETTORI rows, so a DBNull here yields StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.CODICEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODICE' nella tabella 'SP_REPORT_ANAGRAFICA_VETTORI' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.CODICEColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unguarded: a DBNull DENOMINAZIONE throws InvalidCastException directly.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DENOMINAZIONE() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.DENOMINAZIONEColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.DENOMINAZIONEColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unguarded String read of COGNOME.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COGNOME() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.COGNOMEColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.COGNOMEColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unguarded String read of NOME.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOME() As String
            Get
                Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.NOMEColumn),String)
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.NOMEColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guarded getter; test IsINDIRIZZONull first when the cell may be empty.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property INDIRIZZO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.INDIRIZZOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'INDIRIZZO' nella tabella 'SP_REPORT_ANAGRAFICA_VETTORI'"& _ 
                            " è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.INDIRIZZOColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guarded getter paired with IsCITTANull and SetCITTANull below.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CITTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.CITTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CITTA' nella tabella 'SP_REPORT_ANAGRAFICA_VETTORI' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.CITTAColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guarded getter paired with IsCODFISCNull and SetCODFISCNull below.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODFISC() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.CODFISCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODFISC' nella tabella 'SP_REPORT_ANAGRAFICA_VETTORI' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.CODFISCColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guarded getter paired with IsPIVANull below.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PIVA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.PIVAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PIVA' nella tabella 'SP_REPORT_ANAGRAFICA_VETTORI' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.PIVAColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guarded here, unlike TELEFONO in the FORNITORI row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TELEFONO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.TELEFONOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TELEFONO' nella tabella 'SP_REPORT_ANAGRAFICA_VETTORI'"& _ 
                            " è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.TELEFONOColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guarded here, unlike FAX in the FORNITORI row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FAX() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.FAXColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FAX' nella tabella 'SP_REPORT_ANAGRAFICA_VETTORI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.FAXColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guarded getter; a DBNull CELLULARE becomes StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CELLULARE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.CELLULAREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CELLULARE' nella tabella 'SP_REPORT_ANAGRAFICA_VETTORI'"& _ 
                            " è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.CELLULAREColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guarded getter; a DBNull MAIL becomes StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.MAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'MAIL' nella tabella 'SP_REPORT_ANAGRAFICA_VETTORI' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.MAILColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guarded Double getter. Example: for a DBNull cell, CType(..., Double) throws and the
        ''' getter rethrows StrongTypingException instead of returning 0, so a missing rate cannot
        ''' be mistaken for a zero rate.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TARIFFAVETTORE() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.TARIFFAVETTOREColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TARIFFAVETTORE' nella tabella 'SP_REPORT_ANAGRAFICA_VET"& _ 
                            "TORI' è DBNull.", e)
                End Try
            End Get
            Set
                ' The setter stores a boxed Double, and the indexer checks it against the column's
                ' DataType.
                Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.TARIFFAVETTOREColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' True when the CODICE cell holds DBNull, that is, when the guarded CODICE getter would
        ''' throw.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODICENull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.CODICEColumn)
        End Function
        
        ''' <summary>
        ''' Clears CODICE with DBNull. For a row already in its table, an Unchanged row becomes
        ''' Modified, as with any other assignment.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODICENull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.CODICEColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test matching the guarded INDIRIZZO getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsINDIRIZZONull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.INDIRIZZOColumn)
        End Function
        
        ''' <summary>
        ''' Stores DBNull in INDIRIZZO, after which IsINDIRIZZONull returns True.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetINDIRIZZONull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.INDIRIZZOColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test matching the guarded CITTA getter of this row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCITTANull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.CITTAColumn)
        End Function
        
        ''' <summary>
        ''' Empties CITTA; reading the property afterwards throws until a value is set.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCITTANull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.CITTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test matching the guarded CODFISC getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODFISCNull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.CODFISCColumn)
        End Function
        
        ''' <summary>
        ''' Stores DBNull in CODFISC through the indexer.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODFISCNull()
            Me(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.CODFISCColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when the PIVA cell is DBNull, meaning the PIVA getter would throw
        ''' StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPIVANull() As Boolean
            Return Me.IsNull(Me.tableSP_REPORT_ANAGRAFICA_VETTORI.PIVAColumn)
        End Function
        
    End Class
    
End Class
