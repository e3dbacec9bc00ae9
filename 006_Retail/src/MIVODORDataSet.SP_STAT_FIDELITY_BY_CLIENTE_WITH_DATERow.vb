' Defines typed row classes for several result tables of MIVODORDataSet. Each class exposes its
' table's columns as typed properties that read and write through the inherited DataRow indexer.
' The indexer is keyed by DataColumn objects taken from a field that holds the row's owning typed
' table, and the constructors shown fill that field once from Me.Table. Getters wrapped in Try
' turn a DBNull cell into a StrongTypingException, so callers test the matching IsXNull function
' before reading. SetXNull writes DBNull back. Option Strict Off also allows implicit narrowing
' and late binding, although every accessor here converts explicitly with CType.
Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_READ_ATTESTATO_VENDITA_GENERALERow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Reads the DESCRIZIONE cell in the row's default version (the proposed value while an
        ''' edit is open, otherwise the current one). CType on an Object uses the Visual Basic
        ''' runtime conversion, so a String cell comes back unchanged.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    ' A DBNull cell cannot become a String, so the conversion raises
                    ' InvalidCastException here; the Catch turns that into the typed-row error.
                    Return CType(Me(Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' Rethrows as StrongTypingException with the InvalidCastException as inner
                    ' exception, and a message naming both the column and the table so the failing
                    ' cell can be found. Calling IsDESCRIZIONENull first avoids the exception.
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'SP_READ_ATTESTATO_VENDITA_GENERALE'"& _ 
                            " è DBNull.", e)
                End Try
            End Get
            Set
                ' Writing through the DataRow indexer raises the table's ColumnChanging and
                ' ColumnChanged events and applies the column's constraints. Outside an explicit
                ' edit, it also moves an Unchanged row to Modified.
                Me(Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same guarded pattern as DESCRIZIONE: a DBNull UNITA cell makes the getter throw
        ''' StrongTypingException, so reads are paired with IsUNITANull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UNITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE.UNITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UNITA' nella tabella 'SP_READ_ATTESTATO_VENDITA_GENERALE' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE.UNITAColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' This read has no Try, so a DBNull PREZZO cell escapes as the plain InvalidCastException
        ''' from the Double conversion. For example, a cell holding 12.5 returns 12.5, while a
        ''' DBNull cell throws InvalidCastException rather than StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO() As Double
            Get
                Return CType(Me(Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE.PREZZOColumn),Double)
            End Get
            Set
                Me(Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE.PREZZOColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unguarded like PREZZO: any DBNull QUANTITA value surfaces directly as
        ''' InvalidCastException from CType.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QUANTITA() As Double
            Get
                Return CType(Me(Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE.QUANTITAColumn),Double)
            End Get
            Set
                Me(Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE.QUANTITAColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guarded like the string columns. If a row's TOTRIGO is DBNull, IsTOTRIGONull() returns
        ''' True and reading TOTRIGO throws StrongTypingException; a stored 40.0 reads back as 40.0.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTRIGO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE.TOTRIGOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTRIGO' nella tabella 'SP_READ_ATTESTATO_VENDITA_GENERALE'"& _ 
                            " è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE.TOTRIGOColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataRow.IsNull returns True only when the DATA cell of the default version holds DBNull.
        ''' An empty string or zero counts as not null.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE.DATAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATANull()
            ' Convert.DBNull is the same object as DBNull.Value. Storing it marks the cell as
            ' having no value, and this succeeds only if the column allows DBNull; otherwise the
            ' row raises NoNullAllowedException.
            Me(Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE.DATAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            ' Check used before reading DESCRIZIONE, whose getter throws on DBNull.
            Return Me.IsNull(Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            ' Clears DESCRIZIONE the only way the typed setter cannot: the property's type is
            ' String, but the cell needs the DBNull marker.
            Me(Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUNITANull() As Boolean
            ' Guard for the UNITA getter, which throws StrongTypingException when this returns
            ' True.
            Return Me.IsNull(Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE.UNITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUNITANull()
            Me(Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE.UNITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTRIGONull() As Boolean
            ' Returns True for the same cells on which the TOTRIGO getter would throw.
            Return Me.IsNull(Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE.TOTRIGOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTRIGONull()
            ' After this call, IsTOTRIGONull returns True and reading TOTRIGO throws until a
            ' number is assigned again.
            Me(Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE.TOTRIGOColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed reference to the owning table, kept so every accessor can reach DESCRIZIONEColumn
        ''' and the other column members without recasting Me.Table on each access.
        ''' </summary>
        Private tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO As SP_READ_ATTESTATO_VENDITA_SEMPLIFICATODataTable
        
        ''' <summary>
        ''' Friend, so rows are built only from within this assembly, using a DataRowBuilder
        ''' supplied when the table creates a row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' The base constructor must run first, because it attaches the row to its table and
            ' Me.Table is read on the next line.
            MyBase.New(rb)
            ' CType throws InvalidCastException if the owning table is not a
            ' SP_READ_ATTESTATO_VENDITA_SEMPLIFICATODataTable, so a row of this class belongs only
            ' to that table type.
            Me.tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO = CType(Me.Table,SP_READ_ATTESTATO_VENDITA_SEMPLIFICATODataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    ' A DBNull cell fails the String conversion and reaches the Catch below.
                    Return CType(Me(Me.tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' The message names the column and table, and the original
                    ' InvalidCastException is kept as the inner exception.
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'SP_READ_ATTESTATO_VENDITA_SEMPLIFI"& _ 
                            "CATO' è DBNull.", e)
                End Try
            End Get
            Set
                ' The value passes through the table's column-change events and constraint checks
                ' before it is stored.
                Me(Me.tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UNITA() As String
            Get
                Try 
                    ' Same DBNull-to-StrongTypingException path as DESCRIZIONE; test IsUNITANull
                    ' first.
                    Return CType(Me(Me.tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO.UNITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UNITA' nella tabella 'SP_READ_ATTESTATO_VENDITA_SEMPLIFICATO'"& _ 
                            " è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO.UNITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO() As Double
            Get
                ' Unguarded: a DBNull PREZZO surfaces as InvalidCastException straight from CType.
                Return CType(Me(Me.tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO.PREZZOColumn),Double)
            End Get
            Set
                Me(Me.tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO.PREZZOColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' In this row QUANTITA is guarded, so DBNull raises StrongTypingException, and
        ''' IsQUANTITANull with SetQUANTITANull cover it. PREZZO remains unguarded.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QUANTITA() As Double
            Get
                Try 
                    ' For example, a stored 3 returns 3.0, and a DBNull cell jumps to the Catch.
                    Return CType(Me(Me.tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO.QUANTITAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QUANTITA' nella tabella 'SP_READ_ATTESTATO_VENDITA_SEMPLIFICAT"& _ 
                            "O' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO.QUANTITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTRIGO() As Double
            Get
                Try 
                    ' Guarded Double read: a stored 7.25 returns 7.25, and DBNull becomes
                    ' StrongTypingException.
                    Return CType(Me(Me.tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO.TOTRIGOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTRIGO' nella tabella 'SP_READ_ATTESTATO_VENDITA_SEMPLIFICATO"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO.TOTRIGOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            ' Returns True only for DBNull. An empty DESCRIZIONE string reads normally and returns
            ' False here.
            Return Me.IsNull(Me.tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            ' Only this call, not the String setter, puts the DBNull marker into DESCRIZIONE.
            Me(Me.tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUNITANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO.UNITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUNITANull()
            Me(Me.tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO.UNITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQUANTITANull() As Boolean
            ' Must return False before the QUANTITA getter can be read without an exception.
            Return Me.IsNull(Me.tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO.QUANTITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQUANTITANull()
            ' After this call, reading QUANTITA throws StrongTypingException until a number is
            ' assigned.
            Me(Me.tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO.QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTRIGONull() As Boolean
            ' Pairs with the guarded TOTRIGO getter, returning True exactly when that getter would
            ' throw.
            Return Me.IsNull(Me.tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO.TOTRIGOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTRIGONull()
            ' Rejected with NoNullAllowedException if the TOTRIGO column disallows DBNull.
            Me(Me.tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO.TOTRIGOColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SP_READ_MOVIMENTI_GIACENZERow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached owning table whose column members key every accessor of this row.
        ''' </summary>
        Private tableSP_READ_MOVIMENTI_GIACENZE As SP_READ_MOVIMENTI_GIACENZEDataTable
        
        ''' <summary>
        ''' Rows come only from the table's row creation inside this assembly, through the
        ''' DataRowBuilder it passes in.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails with InvalidCastException unless the owning table is a
            ' SP_READ_MOVIMENTI_GIACENZEDataTable.
            Me.tableSP_READ_MOVIMENTI_GIACENZE = CType(Me.Table,SP_READ_MOVIMENTI_GIACENZEDataTable)
        End Sub
        
        ''' <summary>
        ''' TIPOOPERAZIONE is the only column of this row read inside a Try, and it is the one with
        ''' IsTIPOOPERAZIONENull and SetTIPOOPERAZIONENull helpers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TIPOOPERAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_MOVIMENTI_GIACENZE.TIPOOPERAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' Wraps the InvalidCastException so that a DBNull cell is reported with the
                    ' column and table names.
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TIPOOPERAZIONE' nella tabella 'SP_READ_MOVIMENTI_GIACENZE' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_MOVIMENTI_GIACENZE.TIPOOPERAZIONEColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The Double columns from here on have no Try. A DBNull in any of them throws
        ''' InvalidCastException from CType, and this row gives no IsNull helper for them.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GIACENZAPRECEDENTE() As Double
            Get
                Return CType(Me(Me.tableSP_READ_MOVIMENTI_GIACENZE.GIACENZAPRECEDENTEColumn),Double)
            End Get
            Set
                Me(Me.tableSP_READ_MOVIMENTI_GIACENZE.GIACENZAPRECEDENTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VARIAZIONE() As Double
            Get
                ' For example, a stored -5 returns -5.0 unchanged. The getter only reads the cell
                ' and computes nothing from the other columns.
                Return CType(Me(Me.tableSP_READ_MOVIMENTI_GIACENZE.VARIAZIONEColumn),Double)
            End Get
            Set
                Me(Me.tableSP_READ_MOVIMENTI_GIACENZE.VARIAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GIACENZA() As Double
            Get
                Return CType(Me(Me.tableSP_READ_MOVIMENTI_GIACENZE.GIACENZAColumn),Double)
            End Get
            Set
                Me(Me.tableSP_READ_MOVIMENTI_GIACENZE.GIACENZAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GIACENZASFUSOPRECEDENTE() As Double
            Get
                Return CType(Me(Me.tableSP_READ_MOVIMENTI_GIACENZE.GIACENZASFUSOPRECEDENTEColumn),Double)
            End Get
            Set
                Me(Me.tableSP_READ_MOVIMENTI_GIACENZE.GIACENZASFUSOPRECEDENTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VARIAZIONESFUSO() As Double
            Get
                Return CType(Me(Me.tableSP_READ_MOVIMENTI_GIACENZE.VARIAZIONESFUSOColumn),Double)
            End Get
            Set
                Me(Me.tableSP_READ_MOVIMENTI_GIACENZE.VARIAZIONESFUSOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GIACENZASFUSO() As Double
            Get
                Return CType(Me(Me.tableSP_READ_MOVIMENTI_GIACENZE.GIACENZASFUSOColumn),Double)
            End Get
            Set
                Me(Me.tableSP_READ_MOVIMENTI_GIACENZE.GIACENZASFUSOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VALORERETTIFICA() As Double
            Get
                Return CType(Me(Me.tableSP_READ_MOVIMENTI_GIACENZE.VALORERETTIFICAColumn),Double)
            End Get
            Set
                Me(Me.tableSP_READ_MOVIMENTI_GIACENZE.VALORERETTIFICAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATAOPERAZIONE() As Date
            Get
                ' Date conversion through the Visual Basic runtime. A stored DateTime comes back
                ' unchanged, and a DBNull cell throws InvalidCastException.
                Return CType(Me(Me.tableSP_READ_MOVIMENTI_GIACENZE.DATAOPERAZIONEColumn),Date)
            End Get
            Set
                Me(Me.tableSP_READ_MOVIMENTI_GIACENZE.DATAOPERAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATARETTIFICA() As Date
            Get
                ' Unguarded like DATAOPERAZIONE, so a DBNull DATARETTIFICA raises
                ' InvalidCastException.
                Return CType(Me(Me.tableSP_READ_MOVIMENTI_GIACENZE.DATARETTIFICAColumn),Date)
            End Get
            Set
                Me(Me.tableSP_READ_MOVIMENTI_GIACENZE.DATARETTIFICAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTIPOOPERAZIONENull() As Boolean
            ' Returns True only for DBNull, and True means reading TIPOOPERAZIONE would throw
            ' StrongTypingException.
            Return Me.IsNull(Me.tableSP_READ_MOVIMENTI_GIACENZE.TIPOOPERAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTIPOOPERAZIONENull()
            ' Stores DBNull, subject to the column's AllowDBNull setting.
            Me(Me.tableSP_READ_MOVIMENTI_GIACENZE.TIPOOPERAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATERow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Owning typed table, cached so that every property and null helper below uses its column
        ''' members directly.
        ''' </summary>
        Private tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE As SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATEDataTable
        
        ''' <summary>
        ''' Friend constructor: rows of this class are created through the table's row creation
        ''' inside the assembly.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' MyBase.New has already attached the row to its table. This cast fails unless that
            ' table is a SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATEDataTable.
            Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE = CType(Me.Table,SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATEDataTable)
        End Sub
        
        ''' <summary>
        ''' DENOMINAZIONE and TOTALEACQUISTI are the only guarded columns in this row; the other
        ''' getters let a DBNull surface as InvalidCastException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DENOMINAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE.DENOMINAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' Keeps the InvalidCastException as the inner exception and names the column
                    ' and table in the message.
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DENOMINAZIONE' nella tabella 'SP_STAT_FIDELITY_BY_CLIENTE_WIT"& _ 
                            "H_DATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE.DENOMINAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODFIDELITYCARDS() As String
            Get
                ' Unguarded String read: a DBNull CODFIDELITYCARDS raises InvalidCastException
                ' directly from CType.
                Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE.CODFIDELITYCARDSColumn),String)
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE.CODFIDELITYCARDSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BARCODE() As String
            Get
                ' Returns the stored text as is; no trimming or validation happens in the row.
                Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE.BARCODEColumn),String)
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE.BARCODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BARCODE2D() As String
            Get
                Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE.BARCODE2DColumn),String)
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE.BARCODE2DColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IMPRONTABIOMETRICA() As String
            Get
                ' Plain String read with the same unguarded DBNull behaviour as the other card
                ' columns.
                Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE.IMPRONTABIOMETRICAColumn),String)
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE.IMPRONTABIOMETRICAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VALORECORRENTE() As Decimal
            Get
                ' Converts to Decimal rather than Double, so the decimal digits stay exact. For
                ' example, 0.1 + 0.2 summed as Decimal is exactly 0.3, whereas the same sum on the
                ' Double FIDOMASSIMO is not.
                Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE.VALORECORRENTEColumn),Decimal)
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE.VALORECORRENTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FIDOMASSIMO() As Double
            Get
                ' Double read, unguarded: DBNull throws InvalidCastException.
                Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE.FIDOMASSIMOColumn),Double)
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE.FIDOMASSIMOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UNITA() As String
            Get
                Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE.UNITAColumn),String)
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE.UNITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TIPO() As String
            Get
                ' Unguarded String read, like UNITA above it.
                Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE.TIPOColumn),String)
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE.TIPOColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Decimal like VALORECORRENTE, but guarded: a DBNull TOTALEACQUISTI raises
        ''' StrongTypingException, and IsTOTALEACQUISTINull can be checked first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALEACQUISTI() As Decimal
            Get
                Try 
                    ' For example, a stored 125.40 comes back as 125.40, and a DBNull cell falls
                    ' into the Catch.
                    Return CType(Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE.TOTALEACQUISTIColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALEACQUISTI' nella tabella 'SP_STAT_FIDELITY_BY_CLIENTE_WI"& _ 
                            "TH_DATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE.TOTALEACQUISTIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDENOMINAZIONENull() As Boolean
            ' Returns True when reading DENOMINAZIONE would throw.
            Return Me.IsNull(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE.DENOMINAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDENOMINAZIONENull()
            ' Stores DBNull in DENOMINAZIONE, which the String setter cannot express.
            Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE.DENOMINAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALEACQUISTINull() As Boolean
            ' Tests TOTALEACQUISTI for DBNull, the only case in which its guarded getter throws.
            Return Me.IsNull(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE.TOTALEACQUISTIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALEACQUISTINull()
            ' Clears TOTALEACQUISTI with the DBNull marker; the column's AllowDBNull setting
            ' decides whether this is accepted.
            Me(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE.TOTALEACQUISTIColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SP_STAT_VENDITE_WITH_FIDELITYRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Rows are built from a DataRowBuilder during the table's row creation within this
        ''' assembly.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning table cast to SP_STAT_VENDITE_WITH_FIDELITYDataTable; the cast
            ' throws InvalidCastException for any other table type.
            Me.tableSP_STAT_VENDITE_WITH_FIDELITY = CType(Me.Table,SP_STAT_VENDITE_WITH_FIDELITYDataTable)
        End Sub
        
        ''' <summary>
        ''' Every column of this row is guarded, so each DBNull read raises StrongTypingException
        ''' instead of InvalidCastException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODFIDELITY() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.CODFIDELITYColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODFIDELITY' nella tabella 'SP_STAT_VENDITE_WITH_FIDELITY' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.CODFIDELITYColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The error message names the column 'CODICE PRODOTTO' with a space, while the property
        ''' and the column member use an underscore. Match on the message text when tracing this
        ''' error.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE_PRODOTTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.CODICE_PRODOTTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' Rethrows with the table name and the original exception attached.
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODICE PRODOTTO' nella tabella 'SP_STAT_VENDITE_WITH_FIDELITY'"& _ 
                            " è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.CODICE_PRODOTTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    ' A DBNull DESCRIZIONE cell fails here and is rethrown as
                    ' StrongTypingException.
                    Return CType(Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'SP_STAT_VENDITE_WITH_FIDELITY' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The message spells this column 'U_M_ VENDITA', unlike the property name U_M__VENDITA, so
        ''' match the message text when searching logs.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property U_M__VENDITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.U_M__VENDITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'U_M_ VENDITA' nella tabella 'SP_STAT_VENDITE_WITH_FIDELITY' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                ' Goes through the DataRow indexer, so change events and constraints apply as in
                ' the other setters.
                Me(Me.tableSP_STAT_VENDITE_WITH_FIDELITY.U_M__VENDITAColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
