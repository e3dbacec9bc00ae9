' Wraps rows of several report tables in the SETDATI DataSet with typed properties, so callers
' read and write columns by name instead of indexing a DataRow with a column object. Each row
' class that has a constructor here casts Me.Table to its typed table once and keeps that
' reference; every accessor in that class then reaches its DataColumn through it. Getters cast the
' stored Object to String or Date. The InvalidCastException that DBNull causes is turned into a
' StrongTypingException, so a caller must test the field for DBNull before reading a column that
' may be empty. The Set…Null methods write DBNull through the same indexer, which is the state the
' matching Is…Null methods detect.
Option Strict Off
Option Explicit On

Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet

    Partial Public Class RPT_RESI_FORNITIRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Tests FORNITO for DBNull through the inherited DataRow.IsNull. It passes the column
        ''' object held by the typed table reference, so no lookup by column name takes place.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsFORNITONull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI_FORNITI.FORNITOColumn)
        End Function

        ''' <summary>
        ''' Clears FORNITO by storing Convert.DBNull, which is the same object as DBNull.Value, so
        ''' IsFORNITONull then returns True. Like any DataRow assignment, this raises the table's
        ''' column-change events and moves an Unchanged row to Modified.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetFORNITONull()
            Me(Me.tableRPT_RESI_FORNITI.FORNITOColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class STAMPA_PRENOTAZIONI_SPIAGGIARow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Typed view of the owning table, cached so each accessor can reach its DataColumn without
        ''' casting Me.Table again on every call.
        ''' </summary>
        Private tableSTAMPA_PRENOTAZIONI_SPIAGGIA As STAMPA_PRENOTAZIONI_SPIAGGIADataTable

        ''' <summary>
        ''' The DataTable supplies the DataRowBuilder when it creates a row. Because the constructor
        ''' is Friend, code outside the assembly must obtain rows from the table and cannot call
        ''' New.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast assumes the owning table is a STAMPA_PRENOTAZIONI_SPIAGGIADataTable. If it
            ' were any other table, creating the row would fail here with an InvalidCastException.
            Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA = CType(Me.Table, STAMPA_PRENOTAZIONI_SPIAGGIADataTable)
        End Sub

        ''' <summary>
        ''' Reads DESCRIZIONE as a String. If the field holds DBNull, CType throws
        ''' InvalidCastException, which is rethrown as StrongTypingException with the original as
        ''' its inner exception. When the value may be absent, call IsDESCRIZIONENull first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DESCRIZIONE() As String
            Get
                Try
                    Return CType(Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.DESCRIZIONEColumn), String)
                Catch e As Global.System.InvalidCastException
                    ' Worked case: after SetDESCRIZIONENull, reading DESCRIZIONE ends here, and
                    ' the caller receives a StrongTypingException rather than an
                    ' InvalidCastException. Handlers must catch that type, and they can inspect
                    ' InnerException to see the original cast failure.
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'STAMPA_PRENOTAZIONI_SPIAGGIA' " & _
                            "è DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                ' Stores the value through the DataRow indexer, which applies the column's type
                ' and constraints and raises change events. To empty the field, use
                ' SetDESCRIZIONENull so that IsDESCRIZIONENull reports it.
                Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.DESCRIZIONEColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Same DBNull handling as DESCRIZIONE: reading OGGETTO while it is empty throws
        ''' StrongTypingException, so test IsOGGETTONull first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property OGGETTO() As String
            Get
                Try
                    Return CType(Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.OGGETTOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'OGGETTO' nella tabella 'STAMPA_PRENOTAZIONI_SPIAGGIA' è " & _
                            "DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.OGGETTOColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Reading ACCESSORIO while it is DBNull throws StrongTypingException, whose message names
        ''' this column and table. Check IsACCESSORIONull first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ACCESSORIO() As String
            Get
                Try
                    Return CType(Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.ACCESSORIOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ACCESSORIO' nella tabella 'STAMPA_PRENOTAZIONI_SPIAGGIA' " & _
                            "è DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.ACCESSORIOColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Reading RAGSOC follows the same rule: an empty field throws, so guard the read with
        ''' IsRAGSOCNull when the column can be unset.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property RAGSOC() As String
            Get
                Try
                    Return CType(Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.RAGSOCColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'RAGSOC' nella tabella 'STAMPA_PRENOTAZIONI_SPIAGGIA' è DB" & _
                            "Null.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.RAGSOCColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' DATAFINE is typed String, so comparing or sorting it as a date needs the caller to parse
        ''' it. An empty field throws like the other getters.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DATAFINE() As String
            Get
                Try
                    Return CType(Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.DATAFINEColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DATAFINE' nella tabella 'STAMPA_PRENOTAZIONI_SPIAGGIA' è " & _
                            "DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.DATAFINEColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Returns True only for DBNull. Any String stored in DESCRIZIONE, including one of zero
        ''' length, counts as a value and returns False.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.DESCRIZIONEColumn)
        End Function

        ''' <summary>
        ''' After this call, the DESCRIZIONE getter throws until a new String is assigned.
        ''' IsDESCRIZIONENull is the way to detect that state without catching the exception.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' True only when OGGETTO holds DBNull; use it to decide whether the OGGETTO getter can be
        ''' read safely.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsOGGETTONull() As Boolean
            Return Me.IsNull(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.OGGETTOColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetOGGETTONull()
            Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.OGGETTOColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' True only when ACCESSORIO holds DBNull. This is the guard for the ACCESSORIO getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsACCESSORIONull() As Boolean
            Return Me.IsNull(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.ACCESSORIOColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetACCESSORIONull()
            Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.ACCESSORIOColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' True only when RAGSOC holds DBNull; reading RAGSOC is safe when this returns False.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsRAGSOCNull() As Boolean
            Return Me.IsNull(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.RAGSOCColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetRAGSOCNull()
            Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.RAGSOCColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guards the DATAFINE getter. A text that cannot be parsed as a date still returns False,
        ''' because only DBNull counts as empty.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDATAFINENull() As Boolean
            Return Me.IsNull(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.DATAFINEColumn)
        End Function

        ''' <summary>
        ''' Puts DATAFINE back into the empty state, so IsDATAFINENull returns True and the getter
        ''' throws until the field is set again.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDATAFINENull()
            Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.DATAFINEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class RPT_DOC_EMESSIRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Typed view of the owning table, cached by the constructor and used by every accessor in
        ''' this class to reach its columns.
        ''' </summary>
        Private tableRPT_DOC_EMESSI As RPT_DOC_EMESSIDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast requires the row to belong to an RPT_DOC_EMESSIDataTable; a row built by
            ' any other table would fail here.
            Me.tableRPT_DOC_EMESSI = CType(Me.Table, RPT_DOC_EMESSIDataTable)
        End Sub

        ''' <summary>
        ''' Documento reads __Documento_Column, whose name appears in the error text as
        ''' '[Documento]'. Its null pair is _Is_Documento_Null and _Set_Documento_Null, not
        ''' IsDocumentoNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Documento() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_DOC_EMESSI.__Documento_Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[Documento]' nella tabella 'RPT_DOC_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableRPT_DOC_EMESSI.__Documento_Column) = Value
            End Set
        End Property

        ''' <summary>
        ''' Reads the column that the error text names '[Del (data pc)]'. This is a separate column
        ''' from Del ('[Del]') and __Del__ ('[Del.]'), so keep the three apart when mapping report
        ''' fields.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property __Del__data_pc__() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_DOC_EMESSI.__Del__data_pc__Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[Del (data pc)]' nella tabella 'RPT_DOC_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableRPT_DOC_EMESSI.__Del__data_pc__Column) = Value
            End Set
        End Property

        ''' <summary>
        ''' Importo is typed String, so the amount is kept as text. Summing or formatting it
        ''' requires the caller to parse it, and a text that does not parse is still accepted by the
        ''' setter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Importo() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_DOC_EMESSI.ImportoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Importo' nella tabella 'RPT_DOC_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableRPT_DOC_EMESSI.ImportoColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Reads the column named '[N° D.d.t.]' in the error text, held as a String.
        ''' Is__N__D_d_t__Null is its guard.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property __N__D_d_t__() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_DOC_EMESSI.__N__D_d_t__Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[N° D.d.t.]' nella tabella 'RPT_DOC_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableRPT_DOC_EMESSI.__N__D_d_t__Column) = Value
            End Set
        End Property

        ''' <summary>
        ''' Del reads __Del_Column, while __Del__ reads __Del__Column. The property names and field
        ''' names do not line up one to one, so check both when tracing a value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Del() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_DOC_EMESSI.__Del_Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[Del]' nella tabella 'RPT_DOC_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableRPT_DOC_EMESSI.__Del_Column) = Value
            End Set
        End Property

        ''' <summary>
        ''' Reads the column named '[Fattura N°]' in the error text. The number is held as text, so
        ''' any leading characters survive as stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property __Fattura_N__() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_DOC_EMESSI.__Fattura_N__Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[Fattura N°]' nella tabella 'RPT_DOC_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableRPT_DOC_EMESSI.__Fattura_N__Column) = Value
            End Set
        End Property

        ''' <summary>
        ''' Reads the column named '[Del.]' in the error text. It is distinct from Del and from
        ''' __Del__data_pc__.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property __Del__() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_DOC_EMESSI.__Del__Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[Del.]' nella tabella 'RPT_DOC_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableRPT_DOC_EMESSI.__Del__Column) = Value
            End Set
        End Property

        ''' <summary>
        ''' Documento's null test breaks the Is…Null naming with a leading underscore, as the Del
        ''' pair further down also does. Search for these names when looking for the guard.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function _Is_Documento_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_DOC_EMESSI.__Documento_Column)
        End Function

        ''' <summary>
        ''' Stores DBNull in '[Documento]', after which the Documento getter throws
        ''' StrongTypingException until a new value is set.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub _Set_Documento_Null()
            Me(Me.tableRPT_DOC_EMESSI.__Documento_Column) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guards __Del__data_pc__; returns True only for DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Is__Del__data_pc__Null() As Boolean
            Return Me.IsNull(Me.tableRPT_DOC_EMESSI.__Del__data_pc__Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Set__Del__data_pc__Null()
            Me(Me.tableRPT_DOC_EMESSI.__Del__data_pc__Column) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Returns True only for DBNull. A stored amount text of any content, parseable or not,
        ''' returns False.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsImportoNull() As Boolean
            Return Me.IsNull(Me.tableRPT_DOC_EMESSI.ImportoColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetImportoNull()
            Me(Me.tableRPT_DOC_EMESSI.ImportoColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guards the '[N° D.d.t.]' getter against DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Is__N__D_d_t__Null() As Boolean
            Return Me.IsNull(Me.tableRPT_DOC_EMESSI.__N__D_d_t__Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Set__N__D_d_t__Null()
            Me(Me.tableRPT_DOC_EMESSI.__N__D_d_t__Column) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Null test for Del ('[Del]'), not for __Del__ ('[Del.]'), which has its own pair,
        ''' Is__Del__Null and Set__Del__Null.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function _Is_Del_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_DOC_EMESSI.__Del_Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub _Set_Del_Null()
            Me(Me.tableRPT_DOC_EMESSI.__Del_Column) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guards the '[Fattura N°]' getter against DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Is__Fattura_N__Null() As Boolean
            Return Me.IsNull(Me.tableRPT_DOC_EMESSI.__Fattura_N__Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Set__Fattura_N__Null()
            Me(Me.tableRPT_DOC_EMESSI.__Fattura_N__Column) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Null test for the '[Del.]' column. It reads __Del__Column, the same column the __Del__
        ''' property uses.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Is__Del__Null() As Boolean
            Return Me.IsNull(Me.tableRPT_DOC_EMESSI.__Del__Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Set__Del__Null()
            Me(Me.tableRPT_DOC_EMESSI.__Del__Column) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class RPT_STAMPA_MAPPERow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Typed view of the owning table, cached by the constructor for all five properties of
        ''' this row.
        ''' </summary>
        Private tableRPT_STAMPA_MAPPE As RPT_STAMPA_MAPPEDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast requires the row's table to be an RPT_STAMPA_MAPPEDataTable; otherwise row
            ' creation fails here.
            Me.tableRPT_STAMPA_MAPPE = CType(Me.Table, RPT_STAMPA_MAPPEDataTable)
        End Sub

        ''' <summary>
        ''' Reads NOMEPRENOTAZIONE as a String. DBNull produces StrongTypingException, so guard the
        ''' read with IsNOMEPRENOTAZIONENull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NOMEPRENOTAZIONE() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_STAMPA_MAPPE.NOMEPRENOTAZIONEColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NOMEPRENOTAZIONE' nella tabella 'RPT_STAMPA_MAPPE' è DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableRPT_STAMPA_MAPPE.NOMEPRENOTAZIONEColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' NUMEROTAVOLO is typed String, so a table number compares as text. For example, "10"
        ''' sorts before "9" unless the caller parses it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NUMEROTAVOLO() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_STAMPA_MAPPE.NUMEROTAVOLOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NUMEROTAVOLO' nella tabella 'RPT_STAMPA_MAPPE' è DBNull." & _
                            "", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableRPT_STAMPA_MAPPE.NUMEROTAVOLOColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' POSTIPRENOTATI is typed String; any count kept in it must be parsed before arithmetic.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property POSTIPRENOTATI() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_STAMPA_MAPPE.POSTIPRENOTATIColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'POSTIPRENOTATI' nella tabella 'RPT_STAMPA_MAPPE' è DBNul" & _
                            "l.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableRPT_STAMPA_MAPPE.POSTIPRENOTATIColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' DATAPRENOTAZIONE is the only property in these row classes typed Date. Date is a value
        ''' type with no empty form, so an unset field makes the getter throw StrongTypingException;
        ''' check IsDATAPRENOTAZIONENull before reading.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DATAPRENOTAZIONE() As Date
            Get
                Try
                    ' CType unboxes the stored value. DBNull in the field fails this cast, and the
                    ' Catch below handles it.
                    Return CType(Me(Me.tableRPT_STAMPA_MAPPE.DATAPRENOTAZIONEColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DATAPRENOTAZIONE' nella tabella 'RPT_STAMPA_MAPPE' è DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal Value As Date)
                ' The Date is boxed into the field. Because no Date value means "empty", clear the
                ' field with SetDATAPRENOTAZIONENull instead.
                Me(Me.tableRPT_STAMPA_MAPPE.DATAPRENOTAZIONEColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Reads STATO as a String. An unset field throws, so test IsSTATONull first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property STATO() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_STAMPA_MAPPE.STATOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'STATO' nella tabella 'RPT_STAMPA_MAPPE' è DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableRPT_STAMPA_MAPPE.STATOColumn) = Value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsNOMEPRENOTAZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_STAMPA_MAPPE.NOMEPRENOTAZIONEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetNOMEPRENOTAZIONENull()
            Me(Me.tableRPT_STAMPA_MAPPE.NOMEPRENOTAZIONEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsNUMEROTAVOLONull() As Boolean
            Return Me.IsNull(Me.tableRPT_STAMPA_MAPPE.NUMEROTAVOLOColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetNUMEROTAVOLONull()
            Me(Me.tableRPT_STAMPA_MAPPE.NUMEROTAVOLOColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsPOSTIPRENOTATINull() As Boolean
            Return Me.IsNull(Me.tableRPT_STAMPA_MAPPE.POSTIPRENOTATIColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetPOSTIPRENOTATINull()
            Me(Me.tableRPT_STAMPA_MAPPE.POSTIPRENOTATIColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Returns True only when no date is stored. Use it before reading DATAPRENOTAZIONE, since
        ''' the getter cannot return a placeholder date.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDATAPRENOTAZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_STAMPA_MAPPE.DATAPRENOTAZIONEColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull, the only way in this class to mark the booking date as absent.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDATAPRENOTAZIONENull()
            Me(Me.tableRPT_STAMPA_MAPPE.DATAPRENOTAZIONEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsSTATONull() As Boolean
            Return Me.IsNull(Me.tableRPT_STAMPA_MAPPE.STATOColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetSTATONull()
            Me(Me.tableRPT_STAMPA_MAPPE.STATOColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Partial Public Class RPT_PASSAGGI_OPERATORIRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Casts the owning table to RPT_PASSAGGI_OPERATORIDataTable and keeps the reference that
        ''' all seven properties below use to reach their columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_PASSAGGI_OPERATORI = CType(Me.Table, RPT_PASSAGGI_OPERATORIDataTable)
        End Sub

        ''' <summary>
        ''' Reads OPERATORE as a String. An unset field throws StrongTypingException, so test it
        ''' first with the inherited IsNull on the matching column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property OPERATORE() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_PASSAGGI_OPERATORI.OPERATOREColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'OPERATORE' nella tabella 'RPT_PASSAGGI_OPERATORI' è DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableRPT_PASSAGGI_OPERATORI.OPERATOREColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' DATA is typed String, so dates here are stored and compared as text. An unset field
        ''' throws like the other getters.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DATA() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_PASSAGGI_OPERATORI.DATAColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DATA' nella tabella 'RPT_PASSAGGI_OPERATORI' è DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableRPT_PASSAGGI_OPERATORI.DATAColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Reads DESCRIZIONE from this table's own column, which is unrelated to the DESCRIZIONE
        ''' property of STAMPA_PRENOTAZIONI_SPIAGGIARow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DESCRIZIONE() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_PASSAGGI_OPERATORI.DESCRIZIONEColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'RPT_PASSAGGI_OPERATORI' è DB" & _
                            "Null.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableRPT_PASSAGGI_OPERATORI.DESCRIZIONEColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' QTA is typed String, so the quantity must be parsed before any arithmetic.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property QTA() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_PASSAGGI_OPERATORI.QTAColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTA' nella tabella 'RPT_PASSAGGI_OPERATORI' è DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableRPT_PASSAGGI_OPERATORI.QTAColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' PREZZOUNITARIO is typed String. Parsing a text with a decimal separator depends on the
        ''' culture the caller uses.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property PREZZOUNITARIO() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_PASSAGGI_OPERATORI.PREZZOUNITARIOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZOUNITARIO' nella tabella 'RPT_PASSAGGI_OPERATORI' " & _
                            "è DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableRPT_PASSAGGI_OPERATORI.PREZZOUNITARIOColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' TOTRIGA is stored, not computed: setting QTA or PREZZOUNITARIO leaves it unchanged. For
        ''' example, writing QTA "2" and PREZZOUNITARIO "3.50" keeps whatever TOTRIGA was last
        ''' assigned, so a caller that edits either field must also write TOTRIGA.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property TOTRIGA() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_PASSAGGI_OPERATORI.TOTRIGAColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTRIGA' nella tabella 'RPT_PASSAGGI_OPERATORI' è DBNull" & _
                            ".", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableRPT_PASSAGGI_OPERATORI.TOTRIGAColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Reads POSTAZIONE as a String. An unset field throws StrongTypingException, so test it
        ''' first with the inherited IsNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property POSTAZIONE() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_PASSAGGI_OPERATORI.POSTAZIONEColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'POSTAZIONE' nella tabella 'RPT_PASSAGGI_OPERATORI' è DB" & _
                            "Null.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableRPT_PASSAGGI_OPERATORI.POSTAZIONEColumn) = Value
            End Set
        End Property

    End Class

End Class
