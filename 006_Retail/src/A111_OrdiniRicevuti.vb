' Loads received internal orders into a DataGrid bound to the single DataTable "ordinericevuto",
' either by parsing a fixed-width text file picked through a file dialog or by reloading a stored
' order through the Ordine property, and then registers, deletes, evades and documents them
' through SQL Server stored procedures. A file line flows into the scratch structure _ord, becomes
' a table row through MakeRecordOnTableOrder, and on registration is read back by column index
' into the header and detail inserts, all inside one transaction. The shared connection _conn, the
' loaded code _codOrdine and the counter _iCount carry state between handlers. The caption of
' _bnAnnulla doubles as a mode that decides what its click does. MakeTableOrder must build the
' columns before any row is made, and the grid style built by FormattaGriglia must name the same
' columns.
Imports System.IO
Imports System.Data.SqlClient
Imports ElriTor
Imports ElriTor.Values
Imports ElriTor.GestioneDB
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.GestioneColoriApplicativo


Public Class A111_OrdiniRicevuti
    ''' <summary>
    ''' Created in the constructor with a 1024x768 reference size and the form's 780x600 base size;
    ''' Me_FormClosed disposes it and sets it to Nothing.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A111_OrdiniRicevuti"
    Private Const MSGPREFX As String = "0047"
    ' riferimenti metodo GestioneRidimensionamentoForm
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' Added to the title height and border width handed to the rescaler; the constructor zeroes
    ''' both when no MDI container is given.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    Private _formEvasione As A113_OrdiniRicevutiEvasione
    ''' <summary>
    ''' Holds only the "ordinericevuto" table that the grid shows; the file load, the database
    ''' reload and the blank placeholder row all write into this one table, so its column names must
    ''' match the MappingName values of the grid style.
    ''' </summary>
    Private _ds As DataSet
    ''' <summary>
    ''' Shared by registration, deletion, evasion and DDT writing: each of them sets the connection
    ''' string and opens it again, so the previous user must have closed it, because Open on an
    ''' already open SqlConnection throws. The lookup functions declare their own local _conn, which
    ''' hides this field.
    ''' </summary>
    Private _conn As SqlConnection
    Private _tbOrdine As DataTable
    ''' <summary>
    ''' Scratch record that each file line overwrites field by field and that ResetOrder blanks for
    ''' the placeholder row; it is not reset between lines, so a field a line does not assign keeps
    ''' the previous line's value.
    ''' </summary>
    Private _ord As OrdineRicevuto
    ''' <summary>
    ''' Last progressive id read by GetProgIdForCode, GetProgIdForCodeDDT or GetProgIdForCodeU88Pat;
    ''' all three overwrite it, and IncrementaContatoreU88Pat sends whatever it holds, so that call
    ''' has to follow the U88 id read with no other id read in between.
    ''' </summary>
    Private _iCount As Integer
    Private _codArticolo As String = ""
    ''' <summary>
    ''' Code of the order now shown: set by the Ordine setter and by the output of the header
    ''' insert, emptied by Clear. While it is empty, grid clicks do nothing.
    ''' </summary>
    Private _codOrdine As String = ""
    Private frmViewer As ReportViewer
    ''' <summary>
    ''' One DatiDDT reused for every print: visualizzaDDT and the helpers it calls overwrite only
    ''' the fields they reach, so a field not rewritten keeps the value of the previous document.
    ''' </summary>
    Private datiDocumentoDiTrasporto As DatiDDT
    ''' <summary>
    ''' _codiceDDTs, _codiceOrdines, _dataDDTs and _stampaDDT are filled through their public
    ''' properties and read by _bnStampaDDTs_Click once the search dialog it opens has closed.
    ''' </summary>
    Private _codiceDDTs As String
    Private _codiceOrdines As String
    Private _dataDDTs As String
    Private _stampaDDT As Boolean = False
    ''' <summary>
    ''' Caption put back on _bnAnnulla after the evasion dialog closes; BottoneAnnullaText replaces
    ''' it.
    ''' </summary>
    Dim _txtBnAnnulla As String = _DG("00470501")

    ''' <summary>
    ''' Output code of the last U88 document written by InsertU88Pat.
    ''' </summary>
    Private _codU88 As String
    ''' <summary>
    ''' Row of the grid that NewQtaEvasa and NewQtaMagazzino change; SelectRowOnGridByCodArticolo
    ''' sets it, and when no row matches it keeps its earlier value, which starts at 0.
    ''' </summary>
    Private _currentRow As Integer
    Private _codCliente As String

    Private Structure InfoDdtInterni
        Dim NumOrdine As String
        Dim ggOrdine As Integer
        Dim mmOrdine As Integer
        Dim aaOrdine As Integer
        Dim hhOrdine As Integer
        Dim minOrdine As Integer
        Dim QtaEvasa As Double
        Dim TotLordo As Decimal
        Dim TotNetto As Decimal
        Dim TotSconto As Decimal
    End Structure
    Private _infoDdt As InfoDdtInterni


    ''' <summary>
    ''' Builds the grid style before any data exists, applies the MDI settings and the rescaler,
    ''' then creates the data set, its columns and one placeholder row and binds the grid to the
    ''' table. Errors at any step are shown through MSG_ERR and the form is left as far as it got.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, _
                    ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        MyBase.New()
        Try
            InitializeComponent()
            FormattaGriglia()

            ' riferimenti metodo GestioneRidimensionamentoForm
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            ' dimensione originale form nel caso RIGIDA
            With Me
                ' 780x600 is the size the form is laid out for; the same pair is passed last to
                ' the rescaler.
                .Width = 780
                .Height = 600
                .Font = New _
                System.Drawing.Font(Me.Font.FontFamily, 8.25, Me.Font.Style)
                .Location = New Point(0, 0)
                ' Without an MDI container the form stands alone, so the MDI offsets are zeroed
                ' and add nothing to the rescaler's title and border sizes.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With
            With Me
                ._CLSrescaleForm = New GestioneRidimensionamentoForm(Me, _
                            1024, _
                            768, _
                            _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                            _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                            _VG_SCALING_bordoHeightFTW, _
                            _VG_SCALING_offsetFonts, _
                            _VG_SCALING_antisbordo, _
                            780, _
                            600)
            End With

            ' push dei testi e delle immagini nel form
            CaricaImmagini()
            CaricaTesti()

            If _VG_errMode = Values.ErrorMode.ProductionMode Then


            End If

            ' No order is loaded yet, so Registra and Elimina start disabled while Annulla and
            ' Ricerca stay enabled.
            SetButtons(Modality.RECORD_NOTVALID)

            _ds = New DataSet
            _ds.Tables.Add(New DataTable("ordinericevuto"))
            ' Order matters: the columns must exist before MakeRecordDefaultOnTableOrder writes
            ' items by name, and ResetOrder runs first so the placeholder holds zeros, empty text,
            ' False and the current time instead of whatever _ord held.
            MakeTableOrder()
            ResetOrder()
            MakeRecordDefaultOnTableOrder()
            ' Binding to the table itself, not to the data set, is what lets _gridData_MouseDown
            ' treat DataSource as a DataTable.
            _gridData.DataSource = _ds.Tables("ordinericevuto")

            ' Overrides the caption CaricaTesti gave _bnAnnulla a few lines earlier; the caption
            ' decides what _bnAnnulla_Click does.
            _bnAnnulla.Text = _DG("00470503")

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#Region "Init Form"
    ''' <summary>
    ''' Builds one DataGridTableStyle for the "ordinericevuto" table with ten read-only text
    ''' columns; STATO has no column and is shown through _chkAccettato instead.
    ''' </summary>
    Private Sub FormattaGriglia()
        Try
            Dim tsGriglia As New DataGridTableStyle()
            With tsGriglia
                ' The DataGrid applies a style only to a table of the same name, so this must
                ' match the table created in the constructor.
                .MappingName = "ordinericevuto"
                StileGrigliaGeneralizzato(tsGriglia)
            End With

            ' Each MappingName must equal a DataColumn name from MakeTableOrder exactly,
            ' apostrophes and the period in "U.M." included. The order of the Add calls sets the
            ' grid column indexes: ORDINE is 0 and DATA is 1 here, although DATA is the fifth
            ' column of the table.
            Dim tcOrdine As New DataGridTextBoxColumn()
            With tcOrdine
                .Width = 50
                .HeaderText = _DG("00470504")
                .MappingName = "ORDINE"
                .ReadOnly = True
            End With
            tsGriglia.GridColumnStyles.Add(tcOrdine)

            Dim tcData As New DataGridTextBoxColumn()
            With tcData
                .Width = 70
                .HeaderText = _DG("00470505")
                .MappingName = "DATA"
                .ReadOnly = True
            End With
            tsGriglia.GridColumnStyles.Add(tcData)

            Dim tcAzielnda As New DataGridTextBoxColumn()
            With tcAzielnda
                .Width = 60
                .HeaderText = _DG("00470506")
                .MappingName = "AZIENDA"
                .ReadOnly = True
            End With
            tsGriglia.GridColumnStyles.Add(tcAzielnda)

            Dim tcOperatore As New DataGridTextBoxColumn()
            With tcOperatore
                .Width = 90
                .HeaderText = _DG("00470507")
                .MappingName = "OPERATORE"
                .ReadOnly = True
            End With
            tsGriglia.GridColumnStyles.Add(tcOperatore)

            Dim tcArt As New DataGridTextBoxColumn()
            With tcArt
                .Width = 80
                .HeaderText = _DG("00470508")
                .MappingName = "ARTICOLO"
                .ReadOnly = True
            End With
            tsGriglia.GridColumnStyles.Add(tcArt)

            Dim tcDesc As New DataGridTextBoxColumn()
            With tcDesc
                .Width = 150
                .HeaderText = _DG("00470509")
                .MappingName = "DESCRIZIONE"
                .ReadOnly = True
            End With
            tsGriglia.GridColumnStyles.Add(tcDesc)

            Dim tcUdm As New DataGridTextBoxColumn()
            With tcUdm
                .Width = 90
                .HeaderText = _DG("00470510")
                .MappingName = "U.M."
                .ReadOnly = True
            End With
            tsGriglia.GridColumnStyles.Add(tcUdm)

            Dim tcQtaRic As New DataGridTextBoxColumn()
            With tcQtaRic
                .Width = 130
                .HeaderText = _DG("00470511")
                .MappingName = "QUANTITA' RICHIESTA"
                .ReadOnly = True
            End With
            tsGriglia.GridColumnStyles.Add(tcQtaRic)

            ' Ninth style added, so grid column 8; NewQtaEvasa writes here.
            Dim tcQtaEva As New DataGridTextBoxColumn()
            With tcQtaEva
                .Width = 120
                .HeaderText = _DG("00470512")
                .MappingName = "QUANTITA' EVASA"
                .ReadOnly = True
            End With
            tsGriglia.GridColumnStyles.Add(tcQtaEva)

            ' Tenth style added, so grid column 9; NewQtaMagazzino writes here.
            Dim tcDisp As New DataGridTextBoxColumn()
            With tcDisp
                .Width = 170
                .HeaderText = _DG("00470513")
                .MappingName = "DISPONIBILE A MAGAZZINO"
                .ReadOnly = True
            End With
            tsGriglia.GridColumnStyles.Add(tcDisp)

            ' Clearing first leaves this style as the only one the grid holds.
            _gridData.TableStyles.Clear()
            _gridData.TableStyles.Add(tsGriglia)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try

            With Me

                ' The window title gets three leading spaces before its text.
                .Text = "   " & _DG("00470001")
                ._lblFile.Text = _DG("00470002")
                ._bnApriFileOrdine.Text = _DG("00470003")
                ._chkAccettato.Text = _DG("00470004")
                ._bnRegistra.Text = _DG("00470005")
                ._bnElimina.Text = _DG("00470006")
                ._bnRicerca.Text = _DG("00470007")
                ' The constructor sets this caption again after CaricaTesti returns, so this value
                ' does not stay.
                ._bnAnnulla.Text = _DG("00470008")
                ._bnStampaDDTs.Text = _DG("00470009")
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region

#Region "Libreria"
    Private Sub Me_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Disposes the rescaler and asks GestioneMemoria.Clean_GC to run; a False result is turned
    ''' into an exception only so that it reaches MSG_ERR.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not GestioneMemoria.Clean_GC() Then Throw New Exception(ERROR_CLEAR_HM)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "Properties"
    ''' <summary>
    ''' Caption that _gridData_MouseDown writes back onto _bnAnnulla after the evasion dialog.
    ''' </summary>
    Public Property BottoneAnnullaText() As String
        Get
            Return _txtBnAnnulla
        End Get
        Set(ByVal value As String)
            _txtBnAnnulla = value
        End Set
    End Property

    ''' <summary>
    ''' Setting a non-empty code loads that order and prepares the form for it; an empty string only
    ''' disables _bnEvadiOrdine and leaves everything else as it was. The getter returns the trimmed
    ''' code now loaded.
    ''' </summary>
    Public Property Ordine() As String
        Get
            Return _codOrdine
        End Get
        Set(ByVal value As String)
            If Not value.Equals("") Then
                ' The database reload runs when another order comes in.
                If Not value.Trim.Equals(_codOrdine) Then
                    ' Stored trimmed, so " ABC" and "ABC" count as the same order; setting the
                    ' code already loaded, as EvadiOrdineInterno does, skips the query and only
                    ' rebinds below.
                    _codOrdine = value.Trim
                    GetOrdineAndFillGrid()
                End If

                ' Unbound first, so that Mono's DataGrid lays out the rows of the refilled table anew (bound to the same table it keeps the old row count)
                _gridData.DataSource = Nothing
                _gridData.DataSource = _ds.Tables("ordinericevuto")

                _codArticolo = ""
                _bnAnnulla.Text = _DG("00470502")
                _bnElimina.Enabled = True
                ' Expects the reload to leave at least one row, because the checkbox takes STATO
                ' from row 0; Boolean.Parse accepts "True" or "False" in any letter case, which is
                ' how a Boolean cell prints.
                _chkAccettato.Checked = Boolean.Parse(_ds.Tables("ordinericevuto").Rows(0).Item("STATO").ToString)
                ' Evasion is offered only once an order code is loaded.
                _bnEvadiOrdine.Enabled = True
            Else
                _bnEvadiOrdine.Enabled = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' Replaces the rows of "ordinericevuto" with what SP_SELECT_ORDINIRICEVUTI returns for
    ''' _codOrdine, using the shared connection; errors are shown, and the connection is handed to
    ''' CheckConnection either way.
    ''' </summary>
    Private Sub GetOrdineAndFillGrid()
        Dim cmd As SqlCommand = Nothing
        Try
            Dim da As SqlDataAdapter
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = getStringConnection(Applicativo.TURISMO)
            _conn.Open()

            cmd = _conn.CreateCommand
            With cmd
                .Transaction = _conn.BeginTransaction
                .CommandText = "SP_SELECT_ORDINIRICEVUTI"
                .CommandType = CommandType.StoredProcedure
            End With

            AddParameter(cmd, "@codordine", ParameterDirection.Input, _codOrdine, SqlDbType.NChar, 16)

            da = New SqlDataAdapter(cmd)
            ' Fill appends to an existing table rather than replacing it, so the rows are cleared
            ' first; result columns are matched by name to those made by MakeTableOrder, and any
            ' extra result column is added to the table.
            _ds.Tables("ordinericevuto").Rows.Clear()
            'Riempo il dataset: 
            da.Fill(_ds, "ordinericevuto")

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try

    End Sub

    ''' <summary>
    ''' Code of the DDT picked for printing; _bnStampaDDTs_Click prints only when it is not empty
    ''' and resets it to "" afterwards.
    ''' </summary>
    Public Property codiceDDTs() As String
        Get
            Return _codiceDDTs
        End Get
        Set(ByVal value As String)
            _codiceDDTs = value
        End Set
    End Property
    ''' <summary>
    ''' Order code that _bnStampaDDTs_Click passes to visualizzaDDT together with codiceDDTs.
    ''' </summary>
    Public Property codiceOrdines() As String
        Get
            Return _codiceOrdines
        End Get
        Set(ByVal value As String)
            _codiceOrdines = value
        End Set
    End Property
    ''' <summary>
    ''' Date text that _bnStampaDDTs_Click turns into a Date with CDate, so it must be in a form
    ''' CDate accepts under the current culture.
    ''' </summary>
    Public Property dataDDTs() As String
        Get
            Return _dataDDTs
        End Get
        Set(ByVal value As String)
            _dataDDTs = value
        End Set
    End Property
    ''' <summary>
    ''' Must be True for _bnStampaDDTs_Click to print; the handler sets it back to False after every
    ''' search.
    ''' </summary>
    Public Property stampaDDT() As Boolean
        Get
            Return _stampaDDT
        End Get
        Set(ByVal value As Boolean)
            _stampaDDT = value
        End Set
    End Property

    ''' <summary>
    ''' Adds the value to the QUANTITA' EVASA cell of row _currentRow: grid column 8 is the ninth
    ''' style in FormattaGriglia, not the ninth table column. A cell holding 4 and a value of 3
    ''' becomes 7.
    ''' </summary>
    Public WriteOnly Property NewQtaEvasa() As Double
        Set(ByVal value As Double)
            _gridData.Item(_currentRow, 8) = Double.Parse(_gridData.Item(_currentRow, 8).ToString) + value
        End Set
    End Property
    ''' <summary>
    ''' Subtracts the value from the DISPONIBILE A MAGAZZINO cell, grid column 9, of row
    ''' _currentRow: 20 available and a value of 3 leaves 17.
    ''' </summary>
    Public WriteOnly Property NewQtaMagazzino() As Double
        Set(ByVal value As Double)
            _gridData.Item(_currentRow, 9) = Double.Parse(_gridData.Item(_currentRow, 9).ToString) - value
        End Set
    End Property

    Public WriteOnly Property CodCliente() As String
        Set(ByVal value As String)
            _codCliente = value
        End Set
    End Property
#End Region

#Region "DataStructures Methods"

    ''' <summary>
    ''' Enables the action buttons for a mode: only READY_TO_INSERT enables Registra, only
    ''' READY_TO_UPDATE enables Elimina, and Annulla and Ricerca stay enabled in all three; any
    ''' other mode leaves the buttons untouched.
    ''' </summary>
    Private Sub SetButtons(ByVal modality As Values.Modality)

        Select Case modality
            Case Values.Modality.READY_TO_INSERT
                _bnRegistra.Enabled = True
                _bnElimina.Enabled = False
                _bnAnnulla.Enabled = True
                _bnRicerca.Enabled = True
            Case Values.Modality.READY_TO_UPDATE 'modifica
                _bnRegistra.Enabled = False
                _bnElimina.Enabled = True
                _bnAnnulla.Enabled = True
                _bnRicerca.Enabled = True
            Case Values.Modality.RECORD_NOTVALID
                _bnRegistra.Enabled = False
                _bnElimina.Enabled = False
                _bnAnnulla.Enabled = True
                _bnRicerca.Enabled = True
        End Select

    End Sub

    ''' <summary>
    ''' Adds the eleven columns of "ordinericevuto" in a fixed order that _bnRegistra_Click relies
    ''' on when it reads rows by index: 0 ORDINE, 1 STATO, 2 AZIENDA, 3 OPERATORE, 4 DATA, 5
    ''' ARTICOLO, 6 DESCRIZIONE, 7 U.M., 8 QUANTITA' RICHIESTA, 9 QUANTITA' EVASA, 10 DISPONIBILE A
    ''' MAGAZZINO. Inserting or moving a column shifts those indexes.
    ''' </summary>
    Private Sub MakeTableOrder()
        Dim dc As New DataColumn
        With dc
            ' ORDINE is an Int32, matching the integer parsed from the first eight characters of a
            ' file line.
            .DataType = Type.GetType("System.Int32")
            .ColumnName = "ORDINE"
        End With
        _ds.Tables("ordinericevuto").Columns.Add(dc)

        dc = New DataColumn
        With dc
            .DataType = Type.GetType("System.Boolean")
            .ColumnName = "STATO"
        End With
        _ds.Tables("ordinericevuto").Columns.Add(dc)

        dc = New DataColumn
        With dc
            .DataType = Type.GetType("System.String")
            .ColumnName = "AZIENDA"
        End With
        _ds.Tables("ordinericevuto").Columns.Add(dc)

        dc = New DataColumn
        With dc
            .DataType = Type.GetType("System.String")
            .ColumnName = "OPERATORE"
        End With
        _ds.Tables("ordinericevuto").Columns.Add(dc)

        dc = New DataColumn
        With dc
            .DataType = Type.GetType("System.DateTime")
            .ColumnName = "DATA"
        End With
        _ds.Tables("ordinericevuto").Columns.Add(dc)

        dc = New DataColumn
        With dc
            .DataType = Type.GetType("System.String")
            .ColumnName = "ARTICOLO"
        End With
        _ds.Tables("ordinericevuto").Columns.Add(dc)

        dc = New DataColumn
        With dc
            .DataType = Type.GetType("System.String")
            .ColumnName = "DESCRIZIONE"
        End With
        _ds.Tables("ordinericevuto").Columns.Add(dc)

        dc = New DataColumn
        With dc
            .DataType = Type.GetType("System.String")
            .ColumnName = "U.M."
        End With
        _ds.Tables("ordinericevuto").Columns.Add(dc)

        dc = New DataColumn
        With dc
            .DataType = Type.GetType("System.Double")
            .ColumnName = "QUANTITA' RICHIESTA"
        End With
        _ds.Tables("ordinericevuto").Columns.Add(dc)

        dc = New DataColumn
        With dc
            .DataType = Type.GetType("System.Double")
            .ColumnName = "QUANTITA' EVASA"
        End With
        _ds.Tables("ordinericevuto").Columns.Add(dc)

        dc = New DataColumn
        With dc
            .DataType = Type.GetType("System.Double")
            .ColumnName = "DISPONIBILE A MAGAZZINO"
        End With
        _ds.Tables("ordinericevuto").Columns.Add(dc)
    End Sub

    ''' <summary>
    ''' Appends one row copied from _ord and sets _chkAccettato from its Stato; after ResetOrder
    ''' this is the blank placeholder row shown when no order is loaded.
    ''' </summary>
    Private Sub MakeRecordDefaultOnTableOrder()
        Dim dr As DataRow
        dr = _ds.Tables("ordinericevuto").NewRow

        dr.Item("ORDINE") = _ord.Ordine
        dr.Item("DATA") = _ord.Data
        dr.Item("STATO") = _ord.Stato
        dr.Item("AZIENDA") = _ord.Azienda
        dr.Item("OPERATORE") = _ord.Operatore
        dr.Item("ARTICOLO") = _ord.Articolo
        dr.Item("DESCRIZIONE") = _ord.Descrizione
        dr.Item("U.M.") = _ord.UnitaMisura
        dr.Item("QUANTITA' RICHIESTA") = _ord.QuantitaRichiesta
        dr.Item("QUANTITA' EVASA") = _ord.QuantitaEvasa
        dr.Item("DISPONIBILE A MAGAZZINO") = _ord.AMagazzino
        _chkAccettato.Checked = _ord.Stato

        _ds.Tables("ordinericevuto").Rows.Add(dr)

    End Sub

    ''' <summary>
    ''' Empties the rows of every table in _ds while keeping the columns, so new rows can still be
    ''' added by name.
    ''' </summary>
    Private Sub ClearTables()
        Dim dt As DataTable
        For Each dt In _ds.Tables
            dt.Rows.Clear()
        Next
    End Sub

    ''' <summary>
    ''' Returns the form to its empty state: text boxes and check boxes placed directly on the form
    ''' are reset, the order code is dropped, the table gets its placeholder row back, Registra and
    ''' Elimina are disabled and _bnAnnulla gets a new caption.
    ''' </summary>
    Private Sub Clear()
        Dim ctrl As System.Windows.Forms.Control
        For Each ctrl In Me.Controls
            ' Comparison is by exact type name, so subclasses of TextBox or CheckBox and controls
            ' inside containers are not reset.
            If ctrl.GetType.ToString.Equals("System.Windows.Forms.TextBox") Then
                ctrl.ResetText()
            ElseIf ctrl.GetType.ToString.Equals("System.Windows.Forms.CheckBox") Then
                CType(ctrl, System.Windows.Forms.CheckBox).Checked = False
            End If
        Next
        ' Afterwards the grid holds just the blank placeholder row and no order is loaded.
        _codOrdine = ""
        ClearTables()
        ResetOrder()
        MakeRecordDefaultOnTableOrder()
        SetButtons(Modality.RECORD_NOTVALID)
        _bnAnnulla.Text = _DG("00470514")
    End Sub

#End Region

#Region "Gestione File d'ordine + File system"
    ''' <summary>
    ''' Lets the user pick an order file; putting its path in _txtPathFile is what starts the load,
    ''' through _txtPathFile_TextChanged.
    ''' </summary>
    Private Sub _bnApriFileOrdine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnApriFileOrdine.Click
        Try
            ' Emptying the path first makes the later assignment a real change, so choosing the
            ' same file again still fires TextChanged; the empty text itself makes TextChanged
            ' return at once.
            _txtPathFile.Text = ""
            _ds.Tables("ordinericevuto").Rows.Clear()
            MakeRecordDefaultOnTableOrder()
            With _OpenFile
                ' The current directory is saved and restored after the dialog, since an
                ' OpenFileDialog can move it to the folder the user browsed.
                Dim s As String = Directory.GetCurrentDirectory

                .Filter = _DG("00470515")
                ' Starts in the received-orders folder under AppParameters.Path; _bnRegistra_Click
                ' later moves the file into the backups folder next to it.
                .InitialDirectory = AppParameters.Path & "\Ordini interni\" & "ORDINI INTERNI RICEVUTI"
                .Multiselect = False
                .Title = _DG("00470516")

                Dim dr As DialogResult = .ShowDialog
                ' On Cancel the path stays empty and the table keeps only the placeholder row.
                If dr = DialogResult.OK Then
                    _txtPathFile.Text = .FileName
                End If
                Directory.SetCurrentDirectory(s)

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the text after the last backslash or slash: "C:\Ordini\x.txt" and "/Ordini/x.txt"
    ''' give "x.txt". A path with neither comes back whole, and an empty one as "". Mid is 1-based,
    ''' so i runs from Len down to 1.
    ''' </summary>
    Private Function ottieniNomeFile(ByVal percorso As String) As String
        Dim i As Integer = Len(percorso)
        Dim ris As String = ""
        While i > 0 And Not Mid(percorso, i, 1) = "\" And Not Mid(percorso, i, 1) = "/"
            ris = Mid(percorso, i, 1) & ris
            i = i - 1
        End While
        Return ris
    End Function

    ''' <summary>
    ''' Swallows every keystroke and turns the box read-only, so only the file dialog can set the
    ''' path; the back colour is forced to white because a read-only TextBox is otherwise drawn
    ''' grey.
    ''' </summary>
    Private Sub _txtPathFile_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtPathFile.KeyPress
        Try
            e.Handled = True
            _txtPathFile.ReadOnly = True
            _txtPathFile.BackColor = Color.White
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Parses the chosen file line by line into rows of "ordinericevuto". Each line costs five
    ''' database round trips, each on its own connection: company, operator and article
    ''' descriptions, stock on hand, and the article description again inside
    ''' MakeRecordOnTableOrder. Missing company or operator text leaves an empty cell; a missing
    ''' article description fails the row in MakeRecordOnTableOrder and ends the load, and any
    ''' exception clears the form.
    ''' </summary>
    Private Sub _txtPathFile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtPathFile.TextChanged
        If _txtPathFile.Text.Equals("") Then Return
        ' The file is read as ASCII, so any byte above 127 becomes a question mark; the offsets
        ' below count characters.
        Dim rd As New System.IO.StreamReader(_txtPathFile.Text, System.Text.Encoding.ASCII)
        Dim row As String
        Dim errDesc As Object
        Dim errCode As Int16 = 0
        Dim dt As DateTime
        Try
            'INIZIA IL LOOOP DI INSERIMENTO POPOLAMENTO GRID:
            _ds.Tables("ordinericevuto").Rows.Clear()
            While rd.EndOfStream = False
                row = rd.ReadLine
                ' Fixed-width layout with zero-based offsets: 0-7 order number, 8-10 company code,
                ' 11-26 operator code, 27 status digit, 28-39 date and time as yyyyMMddHHmm, 40-55
                ' article code, 56-66 requested quantity. A line shorter than 67 characters makes
                ' Substring throw.
                _ord.Ordine = Integer.Parse(row.Substring(0, 8).Trim)
                ' A lookup that fails only sets the error code; it is turned into an empty text
                ' and the code is reset to 0, so the next lookup starts clean.
                errDesc = GetDescriptionAzienda(row.Substring(8, 3).Trim, errCode)
                If errCode <> 0 Then
                    errDesc = ""
                    errCode = 0
                End If
                _ord.Azienda = CStr(errDesc)
                errDesc = GetDescriptionOperatore(row.Substring(11, 16).Trim, errCode)
                If errCode <> 0 Then
                    errDesc = ""
                    errCode = 0
                End If
                _ord.Operatore = CStr(errDesc)
                ' The status character is compared with the number 0, so it is converted to a
                ' number first: "0" gives False, any other digit True, and a blank or a letter
                ' raises a conversion error that ends in the catch below.
                If row.Substring(27, 1).Trim = 0 Then
                    _ord.Stato = False
                Else
                    _ord.Stato = True
                End If
                ' Seconds are always zero; the twelve digits are read as year, month, day, hour
                ' and minute, and a month of 13 or an hour of 25 makes the DateTime constructor
                ' throw.
                dt = New DateTime(Integer.Parse(row.Substring(28, 4)), Integer.Parse(row.Substring(32, 2)), Integer.Parse(row.Substring(34, 2)), Integer.Parse(row.Substring(36, 2)), Integer.Parse(row.Substring(38, 2)), Integer.Parse("00"))
                _ord.Data = dt
                _ord.Articolo = row.Substring(40, 16).Trim
                errDesc = GetArticleDescription(row.Substring(40, 16).Trim, errCode)
                If errCode <> 0 Then
                    errDesc = ""
                    errCode = 0
                End If
                _ord.Descrizione = CStr(errDesc)
                ' The unit of measure comes from the first two characters of the article code:
                ' "1A" gives "Pezzi" and "1O" gives "Confezioni". Any other prefix assigns
                ' nothing, so the line keeps the unit already in _ord from an earlier line or from
                ' ResetOrder; a code shorter than two characters makes Substring throw.
                If (_ord.Articolo.Substring(0, 2) = "1A") Then
                    _ord.UnitaMisura = "Pezzi"
                ElseIf (_ord.Articolo.Substring(0, 2) = "1O") Then
                    _ord.UnitaMisura = "Confezioni"
                End If
                _ord.QuantitaRichiesta = Double.Parse(row.Substring(56, 11).Trim)
                ' Stock on hand for the article, 0 when none is found.
                _ord.AMagazzino = QuantitaDisponibileArticolo(_ord.Articolo, errCode)
                Select Case errCode
                    Case 0
                        ' tutto ok
                    Case Else
                        MSG_ERR(ERROR_ON_INSERT_QTA_EVASIONE_ORDINE_INTERNO, True)
                        rd.Close()
                        Return
                End Select

                ' Adds the row; errCode comes back -1 when the article description is missing.
                MakeRecordOnTableOrder(_ord, errCode)
                Select Case errCode
                    Case 0
                        ' tutto ok
                    Case Else
                        MSG_ERR(_DG("00470517"), True)
                        ' After this failure the reader is closed and the table emptied; the
                        ' loop's next EndOfStream test on the closed reader throws, which ends in
                        ' the catch below and clears the form.
                        rd.Close()
                        _ds.Tables("ordinericevuto").Rows.Clear()
                End Select
            End While
            ' Rebinding after the loop shows the new rows; READY_TO_INSERT then enables Registra,
            ' and ResetOrder blanks _ord for its next use.
            _gridData.DataSource = _ds.Tables("ordinericevuto")

            SetButtons(Modality.READY_TO_INSERT)
            _bnAnnulla.Text = _DG("00470518")

            ResetOrder()
        Catch ex As Exception
            ' Errors are told apart by their exact message text; all three branches end in Clear,
            ' so a failed load leaves only the placeholder row.
            If ex.Message.Equals("Operatore non riconosciuto dall'applicazione") Then
                MSG_ERR(ERROR_ON_USER_NOTPRESENT, True)
                Clear()
            ElseIf ex.Message.Equals("Articolo non riconosciuto dall'applicazione") Then
                MSG_ERR(ERROR_ON_ARTICLE_NOTPRESENT, True)
                Clear()
            Else
                MSG_ERR(ERROR_GENERAL, True)
                Clear()
            End If
        Finally
            ' Closing again does no harm when an earlier path has already closed the reader.
            rd.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies one parsed line into a new row of "ordinericevuto". The article description is looked
    ''' up again rather than taken from ord.Descrizione; if it is missing, an error is shown,
    ''' errCode stays -1 for the caller and the row is not added. _chkAccettato follows the Stato of
    ''' the last row added.
    ''' </summary>
    Private Sub MakeRecordOnTableOrder(ByVal ord As OrdineRicevuto, ByRef errCode As Int16)
        Dim dr As DataRow
        dr = _ds.Tables("ordinericevuto").NewRow

        dr.Item("ORDINE") = ord.Ordine
        dr.Item("DATA") = ord.Data
        dr.Item("STATO") = ord.Stato
        dr.Item("AZIENDA") = ord.Azienda
        dr.Item("OPERATORE") = ord.Operatore
        dr.Item("ARTICOLO") = ord.Articolo

        dr.Item("DESCRIZIONE") = GetArticleDescription(ord.Articolo, errCode)
        Select Case errCode
            Case 0 ' Tutto ok
            Case Else
                MSG_ERR(_DG("00470520"), True)
                Exit Sub
        End Select
        dr.Item("U.M.") = ord.UnitaMisura
        Select Case errCode
            Case 0 ' Tutto ok
            Case Else
                MSG_ERR(_DG("00470521"), True)
                Exit Sub
        End Select
        dr.Item("QUANTITA' RICHIESTA") = ord.QuantitaRichiesta
        dr.Item("QUANTITA' EVASA") = ord.QuantitaEvasa
        dr.Item("DISPONIBILE A MAGAZZINO") = ord.AMagazzino
        _chkAccettato.Checked = ord.Stato

        _ds.Tables("ordinericevuto").Rows.Add(dr)
    End Sub

    ''' <summary>
    ''' Puts _ord back to zero, empty text, False and the current time; used for the placeholder row
    ''' and after a file load.
    ''' </summary>
    Private Sub ResetOrder()
        _ord.Ordine = 0
        _ord.Data = Date.Now
        _ord.Azienda = ""
        _ord.Operatore = ""
        _ord.Articolo = ""
        _ord.Descrizione = ""
        _ord.UnitaMisura = ""
        _ord.QuantitaRichiesta = 0
        _ord.QuantitaEvasa = 0
        _ord.AMagazzino = 0
        _ord.Stato = False
    End Sub

#End Region

#Region "Gestione_DB"

    ''' <summary>
    ''' Writes the loaded file as one received order: after the client dialog returns OK, row 0
    ''' creates the order header plus its first detail, and every later row adds only a detail under
    ''' the code the header returned. Everything runs in one ReadCommitted transaction on _conn; any
    ''' error code rolls it back and stops, and only after the commit is the source file moved to
    ''' the backups folder and the form cleared.
    ''' </summary>
    Private Sub _bnRegistra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRegistra.Click
        Dim errCode As Int16 = 0
        Dim ordineRic As New OrdineRicevuto
        Dim detOrdine As New DettaglioOrdineRicevuto
        Dim trans As SqlTransaction = Nothing
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = getStringConnection(Applicativo.TURISMO)
            _conn.Open()

            ' If the client dialog below is not confirmed, nothing is written and the handler goes
            ' straight to CheckConnection.
            trans = _conn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' Apro una finestra che mi richiede l'eventuale cliente che mi ha fatto l'ordine
            If CheckOnInsertClient() Then
                For Each dr As DataRow In _ds.Tables("ordinericevuto").Rows
                    ' Row 0 carries the header data; rows from 1 on contribute only article and
                    ' quantity.
                    If _ds.Tables("ordinericevuto").Rows.IndexOf(dr) = 0 Then
                        ordineRic.Ordine = CStr(dr(0))
                        ' Acceptance comes from the checkbox as the user left it, not from the
                        ' STATO column.
                        ordineRic.Stato = _chkAccettato.Checked
                        ordineRic.Data = CDate(dr(4))
                        ' The grid holds the company and operator descriptions, so they are turned
                        ' back into codes inside the same transaction; a failure there throws, so
                        ' the rollback happens in the catch below.
                        ordineRic.Azienda = GetCodAzienda(CStr(dr(2)), errCode, _conn, trans)
                        Select Case errCode
                            Case 0 ' Tutto ok
                            Case Else
                                MSG_ERR(ERROR_ON_INSERT_ORDINIRICEVUTI, True)
                                trans.Rollback()
                                Exit Sub
                        End Select
                        ordineRic.Operatore = GetCodOperatore(CStr(dr(3)), errCode, _conn, trans)
                        Select Case errCode
                            Case 0 ' Tutto ok
                            Case Else
                                MSG_ERR(ERROR_ON_INSERT_ORDINIRICEVUTI, True)
                                trans.Rollback()
                                Exit Sub
                        End Select
                        ordineRic.Articolo = CStr(dr(5))
                        ordineRic.Descrizione = CStr(dr(6))
                        ordineRic.UnitaMisura = CStr(dr(7))
                        ' Indexes 8, 9 and 10 are the requested, evaded and available quantities
                        ' as laid out by MakeTableOrder.
                        ordineRic.QuantitaRichiesta = CDbl(dr(8))
                        ordineRic.QuantitaEvasa = CDbl(dr(9))
                        ordineRic.AMagazzino = CDbl(dr(10))

                        detOrdine.CodArticolo = CStr(dr(5))
                        detOrdine.Qta = CDbl(dr(8))

                        ' first = True writes the header and sets _codOrdine from its output; the
                        ' detail for this row is written in the same call.
                        InserisciOrdineRicevuto(True, ordineRic, detOrdine, errCode, _conn, trans)
                        Select Case errCode
                            Case 0 'Tutto ok
                            Case Else
                                MSG_ERR(ERROR_ON_INSERT_ORDINIRICEVUTI, True)
                                trans.Rollback()
                                Exit Sub
                        End Select
                    Else
                        ' The same detOrdine variable is refilled for each row; ordineRic still
                        ' holds row 0's header but is not written again.
                        detOrdine.CodArticolo = CStr(dr(5))
                        detOrdine.Qta = CDbl(dr(8))
                        InserisciOrdineRicevuto(False, ordineRic, detOrdine, errCode, _conn, trans)
                        Select Case errCode
                            Case 0 'Tutto ok
                            Case Else
                                MSG_ERR(ERROR_ON_INSERT_ORDINIRICEVUTI, True)
                                trans.Rollback()
                                Exit Sub
                        End Select
                    End If
                Next
                _codArticolo = ""
                ' ########## FACCIO IL COMMIT ##################
                trans.Commit()

                'QUI DEVO SPOSTARE IL FILE NELLA CARTELLA DEI BACKUPS!!!!!

                Dim sPathFrom As String = _txtPathFile.Text
                ' The backup keeps the file name: a file x.txt chosen from the received folder
                ' goes to BACKUPS ORDINI INTERNI RICEVUTI\x.txt under the same "Ordini interni"
                ' folder.
                Dim sPathTo As String = AppParameters.Path & "\Ordini interni\" & "BACKUPS ORDINI INTERNI RICEVUTI\" + ottieniNomeFile(_txtPathFile.Text)
                ' File.Delete does nothing when the target is missing, so an older backup with the
                ' same name is replaced and a new one simply moves in; File.Move would fail if the
                ' target still existed.
                File.Delete(sPathTo)
                File.Move(sPathFrom, sPathTo)

                ' Clear empties _codOrdine, which the header insert set during this save.
                Clear()
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            ' A committed transaction has no connection left and is not rolled back.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the client dialog modally over this form and returns True only when it closes with OK;
    ''' any other result reaches the end of the function and returns False, the Boolean default.
    ''' </summary>
    Private Function CheckOnInsertClient() As Boolean
        Dim result As DialogResult
        Dim frmDettaglioOrdineCl As New A112_OrdiniRicevutiCliente(Me, Nothing, 0, 0)
        With frmDettaglioOrdineCl
            result = .ShowDialog(Me)
            If result = Windows.Forms.DialogResult.OK Then
                Return True
            End If
        End With
    End Function
    ''' <summary>
    ''' With first = True, reads a new progressive id, inserts the order header through
    ''' SP_INSERT_ORDINI_RICEVUTI, keeps the returned code in _codOrdine and then writes the detail
    ''' on the same command. With first = False only the detail is written, under the _codOrdine of
    ''' the header. Every statement runs in the caller's transaction; an exception sets errCode to
    ''' -1 and is rethrown so the caller's catch rolls back.
    ''' </summary>
    Private Sub InserisciOrdineRicevuto(ByVal first As Boolean, ByVal ord As OrdineRicevuto, ByVal detOrd As DettaglioOrdineRicevuto, ByRef errCode As Int16, ByVal conn As SqlConnection, ByVal trans As SqlTransaction)
        Dim rowsAffected As Integer
        Dim cmd As SqlCommand = Nothing
        Dim prmCodeOrdineRicevuto As SqlParameter = Nothing
        Try
            cmd = conn.CreateCommand
            If first Then
                With cmd
                    .CommandText = "SP_INSERT_ORDINI_RICEVUTI"
                    .CommandType = CommandType.StoredProcedure
                    .Transaction = trans
                End With

                AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                ' The id is read inside the same transaction, before this command runs.
                AddParameter(cmd, "@progid", ParameterDirection.Input, GetProgIdForCode(conn, trans), SqlDbType.Int, 0)

                AddParameter(cmd, "@numord", ParameterDirection.Input, ord.Ordine, SqlDbType.Int, 4)
                AddParameter(cmd, "@codazienda", ParameterDirection.Input, ord.Azienda, SqlDbType.NChar, 3)
                AddParameter(cmd, "@codoperatore", ParameterDirection.Input, ord.Operatore, SqlDbType.NChar, 16)
                AddParameter(cmd, "@stato", ParameterDirection.Input, _chkAccettato.Checked, SqlDbType.Bit, 1)
                AddParameter(cmd, "@dataordine", ParameterDirection.Input, ord.Data, SqlDbType.SmallDateTime, 2)
                AddParameter(cmd, "@codcliente", ParameterDirection.Input, _codCliente, SqlDbType.NChar, 16)
                ' Output NChar(16) that receives the generated order code; the detail rows of the
                ' same save rely on it through _codOrdine.
                prmCodeOrdineRicevuto = AddParameter(cmd, "@codeordinericevuto", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                rowsAffected = cmd.ExecuteNonQuery()
                ' A positive count is success and 0 a failure; a negative count, which
                ' ExecuteNonQuery returns when the procedure sets NOCOUNT on, takes neither branch
                ' and leaves errCode unchanged.
                If rowsAffected > 0 Then
                    _codOrdine = prmCodeOrdineRicevuto.Value.ToString.Trim
                    InserisceDettaglioOrdine(cmd, detOrd, errCode)
                    Select Case errCode
                        Case 0 'Tutto ok
                        Case Else
                            MSG_ERR(ERROR_ON_INSERT_ORDINIRICEVUTI, True)
                            Exit Sub
                    End Select
                ElseIf rowsAffected = 0 Then
                    errCode = -1
                    Exit Sub
                End If

            Else
                ' The header command text is set here only to be replaced:
                ' InserisceDettaglioOrdine clears the parameters and sets its own procedure.
                With cmd
                    .CommandText = "SP_INSERT_ORDINI_RICEVUTI"
                    .CommandType = CommandType.StoredProcedure
                    .Transaction = trans
                End With
                InserisceDettaglioOrdine(cmd, detOrd, errCode)
                Select Case errCode
                    Case 0 'Tutto ok
                    Case Else
                        MSG_ERR(ERROR_ON_INSERT_ORDINIRICEVUTI, True)
                        Exit Sub
                End Select
            End If
        Catch ex As SqlException
            errCode = -1 'Error in Inserimento 
            Throw
        Catch ex As Exception
            errCode = -1 'Error in Inserimento 
            Throw
        End Try
    End Sub


    Private Function GetProgIdForCode(ByVal pConn As SqlConnection, ByVal trans As SqlTransaction) As String
        Dim cmd As SqlCommand = pConn.CreateCommand
        Dim prmProgId As New SqlParameter
        Try

            With cmd
                .Transaction = trans
                .CommandText = "SP_SELECT_PROGID_ORDINIRICEVUTI"
                .CommandType = CommandType.StoredProcedure
                prmProgId = AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
        _iCount = prmProgId.Value
        Return prmProgId.Value.ToString
    End Function


    ''' <summary>
    ''' Writes one detail line for _codOrdine, not yet evaded and stamped with the current time, and
    ''' then its evasion record, both on the passed command and therefore in its transaction. The
    ''' command's parameters are cleared first, so nothing the header insert left on it is sent
    ''' again.
    ''' </summary>
    Private Sub InserisceDettaglioOrdine(ByRef cmd As SqlCommand, ByVal detOrd As DettaglioOrdineRicevuto, ByRef errCode As Int16)
        Dim rowsAffected As Integer
        Try
            With cmd
                .Parameters.Clear()
                .CommandText = "SP_INSERT_DETTAGLIO_ORDINI_RICEVUTI"
                .CommandType = CommandType.StoredProcedure
            End With

            AddParameter(cmd, "@codordine", ParameterDirection.Input, _codOrdine, SqlDbType.NChar, 16)
            AddParameter(cmd, "@codarticolo", ParameterDirection.Input, detOrd.CodArticolo, SqlDbType.NChar, 16)
            AddParameter(cmd, "@qta", ParameterDirection.Input, detOrd.Qta, SqlDbType.Float, 8)
            ' Every new detail line starts as not evaded.
            AddParameter(cmd, "@evaso", ParameterDirection.Input, 0, SqlDbType.Bit, 1)
            AddParameter(cmd, "@dataultimoaggiornamento", ParameterDirection.Input, DateTime.Now, SqlDbType.SmallDateTime, 2)

            rowsAffected = cmd.ExecuteNonQuery()
            If rowsAffected = 0 Then
                errCode = -1
                Exit Sub
            End If

            ' The evasion record starts with the whole requested quantity as its remainder: a line
            ' of 10 pieces gets remainder 10.
            InserisceDettaglioEvasioneOrdineRicevuto(cmd, detOrd, errCode)
            If rowsAffected = 0 Then
                errCode = -1
                Exit Sub
            End If

        Catch ex As SqlException
            Throw
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub InserisceDettaglioEvasioneOrdineRicevuto(ByRef cmd As SqlCommand, ByVal detOrd As DettaglioOrdineRicevuto, ByRef errCode As Int16)
        Dim rowsAffected As Integer
        Try
            With cmd
                .Parameters.Clear()
                .CommandText = "SP_INSERT_DETTAGLIO_EVASIONE_ORDINE_RICEVUTO"
                .CommandType = CommandType.StoredProcedure
            End With

            AddParameter(cmd, "@codordine", ParameterDirection.Input, _codOrdine, SqlDbType.NChar, 16)
            AddParameter(cmd, "@codarticolo", ParameterDirection.Input, detOrd.CodArticolo, SqlDbType.NChar, 16)
            AddParameter(cmd, "@qtainevasione", ParameterDirection.Input, detOrd.QtaInEvasione, SqlDbType.Float, 8)
            AddParameter(cmd, "@data", ParameterDirection.Input, DateTime.Now, SqlDbType.SmallDateTime, 2)
            AddParameter(cmd, "@codOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)

            AddParameter(cmd, "@remainder", ParameterDirection.Input, detOrd.Qta, SqlDbType.Float, 8)
            AddParameter(cmd, "@update", ParameterDirection.Input, False, SqlDbType.Bit, 1)
            AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            rowsAffected = cmd.ExecuteNonQuery()
            If rowsAffected = 0 Then
                errCode = -1
                Exit Sub
            End If
        Catch ex As SqlException
            Throw
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "Ricerca"

    ''' <summary>
    ''' Clicking a row of a loaded order selects that article's row and, when the line is not fully
    ''' evaded, opens the evasion dialog for it with the requested, evaded and available quantities.
    ''' </summary>
    Private Sub _gridData_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridData.MouseDown
        Try
            Dim hti As DataGrid.HitTestInfo
            hti = _gridData.HitTest(e.X, e.Y)
            ' Clicks on headers or empty space hit no column and are ignored.
            If hti.Column = -1 Then Exit Sub
            Dim sleRowIndex As Integer = hti.Row
            If _gridData.DataSource.GetType.ToString = "System.Data.DataTable" Then
                Dim sleDataTable As DataTable
                sleDataTable = _gridData.DataSource
                Dim rowMax As Integer = sleDataTable.Rows.Count
                ' The row index is checked against the table, so a click below the last row reads
                ' nothing.
                If sleRowIndex > -1 And sleRowIndex < rowMax Then

                    ' Nothing is offered while no order code is loaded, as after Clear.
                    If _codOrdine.Equals("") Then Return

                    _codArticolo = sleDataTable.Rows(sleRowIndex)("ARTICOLO").ToString.Trim
                    Dim quantitaRichiesta As Double = Double.Parse(sleDataTable.Rows(sleRowIndex)("QUANTITA' RICHIESTA").ToString)
                    Dim quantitaEvasa As Double = Double.Parse(sleDataTable.Rows(sleRowIndex)("QUANTITA' EVASA").ToString)
                    ' Only lines with something left to evade open the dialog: requested 10 and
                    ' evaded 4 opens it, requested 10 and evaded 10 just reselects the row.
                    If quantitaRichiesta > quantitaEvasa Then
                        Dim errCode As Int16 = 0
                        ' Sets _currentRow before the dialog opens, so the row it points to is the
                        ' one NewQtaEvasa and NewQtaMagazzino change.
                        SelectRowOnGridByCodArticolo(_codArticolo, errCode)
                        Select Case errCode
                            Case 0
                            Case Else
                                MSG_ERR(ERROR_GENERAL, True)
                                Exit Sub
                        End Select

                        ' The quantities are parsed from the row's current cells, so they include
                        ' any change already made through NewQtaEvasa or NewQtaMagazzino.
                        _formEvasione = New A113_OrdiniRicevutiEvasione(Me, Nothing, 0, 0, _
                                                                    _codOrdine, _codArticolo, _
                                                                    Double.Parse(sleDataTable.Rows(sleRowIndex)("QUANTITA' RICHIESTA").ToString), _
                                                                    Double.Parse(sleDataTable.Rows(sleRowIndex)("QUANTITA' EVASA").ToString), _
                                                                    Double.Parse(sleDataTable.Rows(sleRowIndex)("DISPONIBILE A MAGAZZINO").ToString))
                        With _formEvasione
                            .ShowDialog(Me)
                        End With

                        ' Restores the caption kept in _txtBnAnnulla, which changes what the next
                        ' _bnAnnulla click does.
                        _bnAnnulla.Text = _txtBnAnnulla
                    End If

                    ' Runs for every valid click, putting the grid cursor back on _currentRow.
                    SelectCurrentRowOnGrid()
                End If
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the grid's current row to _currentRow so the row just handled stays selected.
    ''' </summary>
    Private Sub SelectCurrentRowOnGrid()
        Try
            If Not IsNothing(_currentRow) Then
                _gridData.CurrentRowIndex = _currentRow
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Walks every row and keeps the index of the last one whose trimmed ARTICOLO equals the code,
    ''' so with the same article on rows 1 and 3 _currentRow ends at 3. If nothing matches,
    ''' _currentRow is not changed; errCode becomes -1 only on an exception.
    ''' </summary>
    Private Sub SelectRowOnGridByCodArticolo(ByVal codiceArticolo As String, ByRef errCode As Int16)
        Try
            Dim rowNum As Integer = 0
            Dim dataRow As DataRow
            For Each dataRow In _ds.Tables("ordinericevuto").Rows
                If dataRow.Item("ARTICOLO").ToString.Trim.Equals(codiceArticolo) Then
                    _currentRow = rowNum
                End If
                rowNum = rowNum + 1
            Next
            Exit Sub
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the loaded order through SP_DELETE_ORDINIRICEVUTI, outside any transaction, then
    ''' clears the form; the Ordine setter is what enables this button.
    ''' </summary>
    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Dim cmd As SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = getStringConnection(Applicativo.TURISMO)
            _conn.Open()

            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_DELETE_ORDINIRICEVUTI"
                .CommandType = CommandType.StoredProcedure
            End With

            AddParameter(cmd, "@codordine", ParameterDirection.Input, _codOrdine, SqlDbType.NChar, 16)

            cmd.ExecuteNonQuery()
            Clear()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the general search over ORDINIRICEVUTI as a modal dialog owned by this form, passing
    ''' this form as its first argument.
    ''' </summary>
    Private Sub _bnRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Dim Ricerca As Z010_RicercaGeneralizzata
        Try
            Ricerca = New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "ORDINIRICEVUTI", ValueCallerToReturned.OrdiniRicevuti, ModalityQuery.Oggetto, "", Applicativo.TURISMO)
            Ricerca.ShowDialog(Me)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' The caption of _bnAnnulla works as the state: after an evasion it equals _DG("00470526") and
    ''' a click writes the internal DDT when there are lines to ship, commits, shows it and clears
    ''' the form; a caption equal to _DG("00470522") only clears, one equal to _DG("00470523")
    ''' closes and disposes the form, and any other caption does nothing. The tests run in this
    ''' order, so the three codes must give different captions for every branch to be reachable.
    ''' </summary>
    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            If _bnAnnulla.Text.Equals(_DG("00470526")) Then
                Cursor.Current = Cursors.WaitCursor

                ' No DDT is written when SP_CHECK_DDT_INTERNO_HAS_ROWS returns no row for the
                ' order; the form is still cleared.
                If ciSonoVociDaEvadere() Then
                    'per ogni articolo accettato con qta diversa da 0 o inferiore di quello che c'è in ordine
                    Dim ritornoTransaction As SqlTransaction = Nothing
                    Dim errCode As Int16 = 0
                    If IsNothing(_conn) Then _conn = New SqlConnection
                    _conn.ConnectionString = getStringConnection(Applicativo.TURISMO)
                    _conn.Open()
                    ritornoTransaction = _conn.BeginTransaction(IsolationLevel.ReadCommitted)

                    InserisceDDTOrdineInterno(errCode, _conn, ritornoTransaction)
                    Select Case errCode
                        Case 0
                            ' Tutto ok
                        Case Else
                            MSG_ERR(ERROR_GENERAL, True)
                            ritornoTransaction.Rollback()
                            Exit Sub
                    End Select
                    ritornoTransaction.Commit()

                    CheckConnection(_conn)

                    ' The DDT code comes from the output that the insert stored in
                    ' datiDocumentoDiTrasporto; Ordine returns the loaded order code, and the
                    ' document is dated today.
                    visualizzaDDT(datiDocumentoDiTrasporto.codiceDDT, Ordine, Date.Now.Date)
                End If
                Clear()
                Cursor.Current = Cursors.Default
            ElseIf _bnAnnulla.Text.Equals(_DG("00470522")) Then
                Clear()
            ElseIf _bnAnnulla.Text.Equals(_DG("00470523")) Then
                Me.Close()
                Me.Dispose()
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' A document not written leaves the connection open; closing it rolls back and frees it
            ' for the next open.
            If _conn IsNot Nothing Then _conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the DDT header for the loaded order with a fresh progressive id and the current
    ''' timestamp, inside the caller's transaction, and stores the generated code in
    ''' datiDocumentoDiTrasporto.codiceDDT. Here any count that is not positive, 0 or negative
    ''' alike, sets errCode to -1; exceptions set it too and are rethrown.
    ''' </summary>
    Private Sub InserisceDDTOrdineInterno(ByRef errCode As Int16, ByVal conn As SqlConnection, ByVal trans As SqlTransaction)
        Dim rowsAffected As Integer
        Dim cmd As SqlCommand = Nothing
        Dim prmCodeDdtInterno As SqlParameter = Nothing
        Try
            cmd = conn.CreateCommand
            With cmd
                .CommandText = "SP_INSERT_DDT_ORDINI_INTERNI"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans
            End With
            AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            ' The id is read inside the same transaction, before the insert runs.
            AddParameter(cmd, "@progid", ParameterDirection.Input, GetProgIdForCodeDDT(conn, trans), SqlDbType.Int, 0)
            AddParameter(cmd, "@codOrdine", ParameterDirection.Input, Ordine, SqlDbType.NChar, 16)
            AddParameter(cmd, "@data", ParameterDirection.Input, DateTime.Now, SqlDbType.SmallDateTime, 0)
            prmCodeDdtInterno = AddParameter(cmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)
            rowsAffected = cmd.ExecuteNonQuery()
            If rowsAffected > 0 Then
                datiDocumentoDiTrasporto.codiceDDT = prmCodeDdtInterno.Value.ToString.Trim
            Else
                errCode = -1
                Exit Sub
            End If
        Catch ex As SqlException
            errCode = -1 'Error in Inserimento 
            Throw
        Catch ex As Exception
            errCode = -1 'Error in Inserimento 
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Reads the next progressive id for internal DDTs through SP_SELECT_PROGID_DDT_ORDINI_INTERNI
    ''' inside the caller's transaction, keeps it in _iCount and returns it as text. Errors are
    ''' shown here instead of being rethrown.
    ''' </summary>
    Private Function GetProgIdForCodeDDT(ByVal pConn As SqlConnection, ByVal trans As SqlTransaction) As String
        Dim cmd As SqlCommand = pConn.CreateCommand
        Dim prmProgId As New SqlParameter
        Try

            With cmd
                .Transaction = trans
                .CommandText = "SP_SELECT_PROGID_DDT_ORDINI_INTERNI"
                .CommandType = CommandType.StoredProcedure
                prmProgId = AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
        _iCount = prmProgId.Value
        Return prmProgId.Value.ToString
    End Function

    ''' <summary>
    ''' Tells whether the order has anything to put on an internal DDT: True as soon as
    ''' SP_CHECK_DDT_INTERNO_HAS_ROWS returns at least one row for Ordine, False when it returns
    ''' none or fails, a failure being shown.
    ''' </summary>
    Private Function ciSonoVociDaEvadere() As Boolean
        Dim cmd As SqlCommand = Nothing
        ' This local connection hides the field _conn, so the check never opens or closes the
        ' shared one.
        Dim _conn As New SqlConnection
        Dim rs As SqlClient.SqlDataReader = Nothing
        Dim prmHasRows As SqlParameter = Nothing
        Dim ris As Boolean = False
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = getStringConnection(Applicativo.TURISMO)
            _conn.Open()

            cmd = _conn.CreateCommand

            AddParameter(cmd, "@codOrdine", ParameterDirection.Input, Ordine, SqlDbType.NChar, 16)
            AddParameter(cmd, "@codeDDT", ParameterDirection.Input, "", SqlDbType.NChar, 16)

            With cmd
                .CommandText = "SP_CHECK_DDT_INTERNO_HAS_ROWS"
                .CommandType = CommandType.StoredProcedure

                rs = .ExecuteReader
                If rs.HasRows Then
                    ris = True
                End If
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
        Return ris
    End Function

#End Region

#Region "StampaDDT"

    ''' <summary>
    ''' Opens the search in DDT mode, then prints the chosen DDT if one was chosen and flagged for
    ''' printing. Both values are reset afterwards, so every click needs a fresh choice.
    ''' </summary>
    Private Sub _bnStampaDDTs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnStampaDDTs.Click
        Try
            Dim ricerca As Z010_RicercaGeneralizzata = New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "DDT_ORDINI_INTERNI", ValueCallerToReturned.RicercaDDT, ModalityQuery.RicercaDDT, "", Applicativo.TURISMO)
            ricerca.ShowDialog(Me)

            ' Not applies to the comparison, so this reads as "code not empty and print flag set";
            ' a code left at Nothing compares equal to "" in Visual Basic and counts as empty.
            If Not codiceDDTs = "" And _stampaDDT Then
                Cursor.Current = Cursors.WaitCursor
                visualizzaDDT(codiceDDTs, codiceOrdines, CDate(dataDDTs))
                Cursor.Current = Cursors.Default
            End If

            _stampaDDT = False
            codiceDDTs = ""

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Fills datiDocumentoDiTrasporto with the sender from AppParameters, the companies of the
    ''' order, the totals of the DDT and a header line, then shows the DDT report modally. A failed
    ''' totals query stops before the report; a failed company query does not, and the company
    ''' fields then keep their previous values.
    ''' </summary>
    Public Sub visualizzaDDT(ByVal codiceDDT As String, ByVal codiceORD As String, ByVal dataDDt As Date)
        Try
            Dim errCode As Int16 = 0

            'popolo il DDT
            datiDocumentoDiTrasporto.ragSocMittente = AppParameters.Proprietario
            datiDocumentoDiTrasporto.indirizzoMittente = AppParameters.ProprietarioIndirizzo
            datiDocumentoDiTrasporto.cittaMittente = AppParameters.ProprietarioCitta
            datiDocumentoDiTrasporto.CAPMittente = AppParameters.ProprietarioCAP
            datiDocumentoDiTrasporto.provinciaMittente = AppParameters.ProprietarioProvincia

            GetDatiAziendaByCodeOrdine(datiDocumentoDiTrasporto, codiceORD)
            FindTotalsForReports(codiceORD, codiceDDT, datiDocumentoDiTrasporto, errCode)
            Select Case errCode
                Case 0
                Case Else
                    MSG_ERR(ERROR_GENERAL, True)
                    Exit Sub
            End Select

            ' The header text is two _DG strings around the order number and the order date as
            ' dd/MM/yyyy; dataOrdine is text written by FindTotalsForReports and parsed back here,
            ' so both steps use the current culture.
            datiDocumentoDiTrasporto.docTrasportoHeader = _DG("00470524") & datiDocumentoDiTrasporto.numOrdine & _DG("00470525") & Format(DateTime.Parse(datiDocumentoDiTrasporto.dataOrdine), "dd/MM/yyyy").ToString()
            datiDocumentoDiTrasporto.codOrdine = codiceORD
            datiDocumentoDiTrasporto.data = dataDDt
            datiDocumentoDiTrasporto.codiceDDT = codiceDDT

            ' The viewer gets the filled structure before ShowDialog; frmViewer keeps the last
            ' viewer opened.
            frmViewer = New ReportViewer(Report.DDT_RIEPILOGO_ORDINI_INTERNI_RICEVUTI, Applicativo.TURISMO)
            frmViewer.DatiDDT = datiDocumentoDiTrasporto
            frmViewer.ShowDialog(Me)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Asks SP_CALCOLO_TOTALI_FOR_DDT_INTERNO_EMESSO, on its own connection, for the order number,
    ''' order date, evaded quantity and gross, discount and net totals of one DDT, and stores them
    ''' in datiDdt as text. Any error, such as a null order date that DateTime.Parse cannot read, is
    ''' shown and sets errCode to -1.
    ''' </summary>
    Private Sub FindTotalsForReports(ByVal codOrdine As String, ByVal codDdt As String, ByRef datiDdt As DatiDDT, ByRef errCode As Int16)
        Dim retn As Boolean = False
        Dim _conn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = getStringConnection(Applicativo.TURISMO)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_CALCOLO_TOTALI_FOR_DDT_INTERNO_EMESSO"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@codOrdine", ParameterDirection.Input, codOrdine, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codeDDT", ParameterDirection.Input, codDdt, SqlDbType.NChar, 16)
                ' settaggio dei parametri output inderogabile per la SP JOLLY
                Dim prmNumOrdine As SqlParameter = AddParameter(cmd, "@numOrdine", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                Dim prmDataOrdine As SqlParameter = AddParameter(cmd, "@dataOrdine", ParameterDirection.Output, DateTime.Now, SqlDbType.SmallDateTime, 0)
                Dim prmTotQtaEvasaInUdmRiord As SqlParameter = AddParameter(cmd, "@totaleQtaEvasaInUdmRiord", ParameterDirection.Output, 0R, SqlDbType.Float, 0)
                Dim prmTotLordo As SqlParameter = AddParameter(cmd, "@totaleLordo", ParameterDirection.Output, 0R, SqlDbType.Float, 0)
                Dim prmTotSconto As SqlParameter = AddParameter(cmd, "@totaleSconto", ParameterDirection.Output, 0R, SqlDbType.Float, 0)
                Dim prmTotNetto As SqlParameter = AddParameter(cmd, "@totaleNetto", ParameterDirection.Output, 0R, SqlDbType.Float, 0)
                'chiamata alla SP
                .ExecuteNonQuery()
                datiDdt.numOrdine = CStr(prmNumOrdine.Value)
                ' The order date is parsed and written back as text in the current culture's
                ' format; visualizzaDDT parses it again.
                datiDdt.dataOrdine = DateTime.Parse(prmDataOrdine.Value.ToString).ToString
                datiDdt.qtaEvasaInUdmRiord = prmTotQtaEvasaInUdmRiord.Value.ToString
                datiDdt.totLordo = prmTotLordo.Value.ToString
                datiDdt.totNetto = prmTotNetto.Value.ToString
                datiDdt.totSconto = prmTotSconto.Value.ToString
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            errCode = -1
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Turns an operator description back into its code through SP_CODOPERATORE_FROM_DESCRIZIONE
    ''' within the save's transaction. The command is created on the field _conn, which
    ''' _bnRegistra_Click also passes in as conn, so the transaction belongs to it. Errors set
    ''' errCode to -1 and are rethrown.
    ''' </summary>
    Private Function GetCodOperatore(ByVal operatoreDescription As String, ByRef errCode As Int16, ByVal conn As SqlConnection, ByVal trans As SqlTransaction) As String
        Dim cmd As SqlCommand = Nothing
        Dim prmCodOperatore As SqlParameter = Nothing
        Try
            cmd = _conn.CreateCommand
            With cmd
                .Transaction = trans
                .CommandText = "SP_CODOPERATORE_FROM_DESCRIZIONE"
                .CommandType = CommandType.StoredProcedure
            End With
            AddParameter(cmd, "@description", ParameterDirection.Input, operatoreDescription, SqlDbType.VarChar, 100)
            ' The code comes back in this InputOutput NChar(16) parameter; CStr turns it into the
            ' returned text with its trailing padding.
            prmCodOperatore = AddParameter(cmd, "@code", ParameterDirection.InputOutput, "", SqlDbType.NChar, 16)
            cmd.ExecuteNonQuery()
            Return CStr(prmCodOperatore.Value)

        Catch ex As SqlException
            errCode = -1
            Throw
        Catch ex As Exception
            errCode = -1
            Throw
        End Try
    End Function

    Private Function GetCodAzienda(ByVal aziendaDescription As String, ByRef errCode As Int16, ByVal conn As SqlConnection, ByVal trans As SqlTransaction) As String
        Dim cmd As SqlCommand = Nothing
        Dim prmCodAzienda As SqlParameter = Nothing
        Try
            cmd = _conn.CreateCommand
            With cmd
                .Transaction = trans
                .CommandText = "SP_GET_CODAZIENDA_BY_DENOMINAZIONE"
                .CommandType = CommandType.StoredProcedure
            End With
            AddParameter(cmd, "@denominazione", ParameterDirection.Input, aziendaDescription, SqlDbType.VarChar, 100)
            prmCodAzienda = AddParameter(cmd, "@codazienda", ParameterDirection.InputOutput, "", SqlDbType.NChar, 3)
            cmd.ExecuteNonQuery()
            Return CStr(prmCodAzienda.Value)

        Catch ex As SqlException
            errCode = -1
            Throw
        Catch ex As Exception
            errCode = -1
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Looks up a description for the code passed, through SP_DESCRIZONEAZIENDA_FROM_CODE on a
    ''' connection of its own. A null output sets perrCode to -1 and returns "", the Finally still
    ''' closing the connection; other errors are shown and do not change perrCode.
    ''' </summary>
    Private Function GetDescriptionAzienda(ByVal codOperatore As String, ByRef perrCode As Int16) As String
        Dim retn As Boolean = False
        Dim _conn As New SqlConnection
        Dim cmd As SqlCommand = Nothing
        Dim prmDescrizione As SqlParameter = Nothing
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = getStringConnection(Applicativo.TURISMO)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_DESCRIZONEAZIENDA_FROM_CODE"
                .CommandType = CommandType.StoredProcedure
            End With
            AddParameter(cmd, "@code", ParameterDirection.Input, codOperatore, SqlDbType.NChar, 16)

            prmDescrizione = AddParameter(cmd, "@descrizione", ParameterDirection.Output, "", SqlDbType.VarChar, 100)

            cmd.ExecuteNonQuery()
            If prmDescrizione.Value.GetType.ToString.Equals("System.DBNull") Then
                perrCode = -1
                Return ""
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
        Return prmDescrizione.Value
    End Function

    ''' <summary>
    ''' Same pattern as GetDescriptionAzienda with SP_DESCRIZIONEOPERATORE_FROM_CODE: a null
    ''' description gives "" and perrCode -1.
    ''' </summary>
    Private Function GetDescriptionOperatore(ByVal codOperatore As String, ByRef perrCode As Int16) As String
        Dim retn As Boolean = False
        Dim _conn As New SqlConnection
        Dim cmd As SqlCommand = Nothing
        Dim prmDescrizione As SqlParameter = Nothing
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = getStringConnection(Applicativo.TURISMO)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_DESCRIZIONEOPERATORE_FROM_CODE"
                .CommandType = CommandType.StoredProcedure
            End With
            AddParameter(cmd, "@code", ParameterDirection.Input, codOperatore, SqlDbType.NChar, 16)

            prmDescrizione = AddParameter(cmd, "@descrizione", ParameterDirection.Output, "", SqlDbType.VarChar, 100)

            cmd.ExecuteNonQuery()
            If prmDescrizione.Value.GetType.ToString.Equals("System.DBNull") Then
                perrCode = -1
                Return ""
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
        Return prmDescrizione.Value
    End Function

    ''' <summary>
    ''' Same pattern for article codes with SP_DESCRIZONEARTICOLO_FROM_CODE; the file load and
    ''' MakeRecordOnTableOrder both call it, and only the second treats perrCode -1 as fatal.
    ''' </summary>
    Private Function GetArticleDescription(ByVal codArticolo As String, ByRef pErrCode As Int16) As String
        Dim retn As Boolean = False
        Dim _conn As New SqlConnection
        Dim cmd As SqlCommand = Nothing
        Dim prmDescrizione As SqlParameter = Nothing
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = getStringConnection(Applicativo.TURISMO)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_DESCRIZONEARTICOLO_FROM_CODE"
                .CommandType = CommandType.StoredProcedure
            End With
            AddParameter(cmd, "@code", ParameterDirection.Input, codArticolo, SqlDbType.NChar, 16)
            prmDescrizione = AddParameter(cmd, "@descrizione", ParameterDirection.Output, "", SqlDbType.VarChar, 100)
            cmd.ExecuteNonQuery()
            If prmDescrizione.Value.GetType.ToString.Equals("System.DBNull") Then
                pErrCode = -1
                Return ""
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
        Return prmDescrizione.Value
    End Function

    ''' <summary>
    ''' Same output-parameter pattern with SP_GET_VALORE_UNITARIORDINO_BYARTICONF: the text returned
    ''' for a product code, or "" with pErrCode -1 when the output is null.
    ''' </summary>
    Private Function GetUdmRiordinoArtiConf(ByVal codProdotto As String, ByRef pErrCode As Int16) As String
        Dim retn As Boolean = False
        Dim _conn As New SqlConnection
        Dim cmd As SqlCommand = Nothing
        Dim prmDescrizione As SqlParameter = Nothing
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = getStringConnection(Applicativo.TURISMO)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_GET_VALORE_UNITARIORDINO_BYARTICONF"
                .CommandType = CommandType.StoredProcedure
            End With
            AddParameter(cmd, "@code", ParameterDirection.Input, codProdotto, SqlDbType.NChar, 16)
            prmDescrizione = AddParameter(cmd, "@descrizione", ParameterDirection.Output, "", SqlDbType.VarChar, 100)

            cmd.ExecuteNonQuery()
            If prmDescrizione.Value.GetType.ToString.Equals("System.DBNull") Then
                pErrCode = -1
                Return ""
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
        Return prmDescrizione.Value
    End Function

    ''' <summary>
    ''' Returns the first column of the first row from SP_SELECT_DISPONIBILITA_A_MAGAZZINO as a
    ''' Double. No row, an empty or null first value, or any error gives 0; errors are shown, and
    ''' errCode is left as the caller set it.
    ''' </summary>
    Private Function QuantitaDisponibileArticolo(ByVal codarticolo As String, ByRef errCode As Int16) As Double
        Dim retn As Boolean = False
        Dim _conn As New SqlConnection
        Dim cmd As SqlCommand = Nothing
        Dim rdr As SqlClient.SqlDataReader = Nothing
        Dim prmCode As SqlParameter = Nothing
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = getStringConnection(Applicativo.TURISMO)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_DISPONIBILITA_A_MAGAZZINO"
                .CommandType = CommandType.StoredProcedure
            End With
            AddParameter(cmd, "@codarticolo", ParameterDirection.Input, codarticolo, SqlDbType.NChar, 16)

            rdr = cmd.ExecuteReader
            While rdr.Read
                If Not rdr.Item(0).ToString.Equals("") Then Return Double.Parse(rdr.Item(0).ToString)
                Exit While
            End While
            rdr.Close()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
        Return 0R
    End Function

    ''' <summary>
    ''' Reads sender and destination company data for the order through
    ''' SP_GET_DATIAZIENDA_BYCODORDINE. With several rows the last one wins; with none, those fields
    ''' keep what datiAzienda held before, and destinatario is still rebuilt from them.
    ''' </summary>
    Private Sub GetDatiAziendaByCodeOrdine(ByRef datiAzienda As DatiDDT, ByVal codOrdine As String)
        Dim _conn As New SqlConnection
        Dim cmd As SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = getStringConnection(Applicativo.TURISMO)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_GET_DATIAZIENDA_BYCODORDINE"
                .CommandType = CommandType.StoredProcedure
                ' The parameter type is inferred from the .NET string, so the code goes as
                ' NVarChar.
                .Parameters.Add(New SqlClient.SqlParameter("@codeOrd", codOrdine))
            End With

            Dim rs As SqlClient.SqlDataReader = cmd.ExecuteReader
            While rs.Read
                datiAzienda.intestazioneAzienda = rs("INTESTAZIONEAZIENDA")
                datiAzienda.indirizzoAzienda = rs("INDIRIZZOAZIENDA")
                datiAzienda.comuneAzienda = rs("COMUNEAZIENDA")
                datiAzienda.codiceAzienda = rs("CODICEAZIENDA")
                datiAzienda.partitaIvaAzienda = rs("PARTITAIVAAZIENDA")

                datiAzienda.intestazioneAziendaDest = rs("INTESTAZIONEAZIENDADEST")
                datiAzienda.indirizzoAziendaDest = rs("INDIRIZZOAZIENDADEST")
                datiAzienda.comuneAziendaDest = rs("COMUNEAZIENDADEST")
            End While

            ' The three destination lines are joined with vbCr, a carriage return alone.
            datiAzienda.destinatario = datiAzienda.intestazioneAziendaDest & vbCr & datiAzienda.indirizzoAziendaDest & vbCr & datiAzienda.comuneAziendaDest
            rs.Close()
            CheckConnection(_conn)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Evades the whole loaded order. When SP_ORDINI_RICEVUTI_VERIFICA_PER_EVASIONE_TOTALE reports
    ''' that stock falls short, the user is asked first and a No stops here; otherwise evasion runs
    ''' straight away.
    ''' </summary>
    Private Sub _bnEvadiOrdine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEvadiOrdine.Click
        Dim errCode As Int16 = 0
        Try
            If Not VerificaGiacenzaPerEvasioneParziale(errCode) Then
                If Not MSG_QUESTION(GIACENZA_INSUFFICENTE_PER_EVASIONE_TOTALE, True) Then Return
                EvadiOrdineInterno(errCode)
                Select Case errCode
                    Case 0
                    Case Else
                        MSG_ERR(ERROR_ON_INSERT_QTA_EVASIONE_ORDINE_INTERNO, True)
                End Select
            Else
                EvadiOrdineInterno(errCode)
                Select Case errCode
                    Case 0
                    Case Else
                        MSG_ERR(ERROR_ON_INSERT_QTA_EVASIONE_ORDINE_INTERNO, True)
                End Select
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs SP_EVADI_ALL_ORDINE_RICEVUTO for _codOrdine with the company key and the current user,
    ''' on _conn and outside any transaction; CommandTimeout 0 lets it run with no time limit. A
    ''' count of 0 sets errCode to -1; exceptions set it and are rethrown.
    ''' </summary>
    Private Sub EvadiOrdineInterno(ByRef errCode As Int16)
        Dim rowsAffected As Integer
        Dim cmd As SqlCommand = Nothing
        If IsNothing(_conn) Then _conn = New SqlConnection
        _conn.ConnectionString = getStringConnection(Applicativo.TURISMO)
        _conn.Open()
        cmd = _conn.CreateCommand
        Try
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_EVADI_ALL_ORDINE_RICEVUTO"
                .CommandType = CommandType.StoredProcedure
                .CommandTimeout = 0
            End With

            AddParameter(cmd, "@codordine", ParameterDirection.Input, _codOrdine, SqlDbType.NChar, 16)
            AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)

            rowsAffected = cmd.ExecuteNonQuery()
            If rowsAffected = 0 Then
                errCode = -1
                Exit Sub
            End If

        Catch ex As SqlException
            errCode = -1
            Throw
        Catch ex As Exception
            errCode = -1
            Throw
        Finally
            ' Finally runs on every exit, so the connection is closed, the order is set again, the
            ' confirmation is shown and _bnAnnulla switches to its post-evasion caption; setting
            ' Ordine to the code already loaded skips the reload and only rebinds the grid.
            CheckConnection(_conn)
            Ordine = _codOrdine
            MSG_INFO(CONFERMA_EVASIONE_ORDINE_INTERNO, True)
            ' With this caption the next _bnAnnulla click writes and shows the internal DDT.
            _bnAnnulla.Text = _DG("00470526")
        End Try
    End Sub

    ''' <summary>
    ''' Asks SP_ORDINI_RICEVUTI_VERIFICA_PER_EVASIONE_TOTALE whether stock covers the whole order
    ''' and returns its bit output. The shared connection is opened before the Try, so a failed Open
    ''' reaches the caller directly; inside, errors set errCode to -1 and are rethrown, and Finally
    ''' closes the connection.
    ''' </summary>
    Private Function VerificaGiacenzaPerEvasioneParziale(ByRef errCode As Int16) As Boolean
        Dim cmd As SqlCommand = Nothing
        If IsNothing(_conn) Then _conn = New SqlConnection
        _conn.ConnectionString = getStringConnection(Applicativo.TURISMO)
        _conn.Open()
        cmd = _conn.CreateCommand
        Try
            With cmd
                .CommandText = "SP_ORDINI_RICEVUTI_VERIFICA_PER_EVASIONE_TOTALE"
                .CommandType = CommandType.StoredProcedure
                .CommandTimeout = 0
            End With
            Dim prmGiacenza As SqlParameter = AddParameter(cmd, "@codiceOrdine", ParameterDirection.Input, _codOrdine, SqlDbType.NChar, 16)
            ' prmGiacenza ends up as the output bit, seeded with 1; a null returned here makes the
            ' CType below throw.
            prmGiacenza = AddParameter(cmd, "@giacenzaSufficente", ParameterDirection.Output, 1, SqlDbType.Bit, 0)
            cmd.ExecuteNonQuery()

            Return CType(prmGiacenza.Value, Boolean)

        Catch ex As SqlException
            errCode = -1
            Throw
        Catch ex As Exception
            errCode = -1
            Throw
        Finally
            CheckConnection(_conn)
        End Try

    End Function

    ''' <summary>
    ''' Writes a U88 document when the order has lines to ship, inside one ReadCommitted transaction
    ''' on _conn, then shows its report; the form is cleared afterwards unless the insert failed, in
    ''' which case the transaction is rolled back and the handler returns.
    ''' </summary>
    Private Sub _bnU88Pat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim cmd As SqlCommand = Nothing
        Try
            Cursor.Current = Cursors.WaitCursor

            If ciSonoVociDaEvadere() Then
                'per ogni articolo accettato con qta diversa da 0 o inferiore di quello che c'è in ordine
                Dim ritornoTransaction As SqlTransaction = Nothing
                Dim errCode As Int16 = 0
                If IsNothing(_conn) Then _conn = New SqlConnection
                _conn.ConnectionString = getStringConnection(Applicativo.TURISMO)
                _conn.Open()
                ritornoTransaction = _conn.BeginTransaction(IsolationLevel.ReadCommitted)

                cmd = _conn.CreateCommand
                ' The command is created on _conn here, and InsertU88Pat attaches the transaction
                ' to it.
                InsertU88Pat(cmd, ritornoTransaction, errCode)
                Select Case errCode
                    Case 0
                        ' Tutto ok
                    Case Else
                        MSG_ERR(ERROR_GENERAL, True)
                        ritornoTransaction.Rollback()
                        Exit Sub
                End Select
                ritornoTransaction.Commit()

                CheckConnection(_conn)
                stampaU88PatentinoOrdInt()
            End If
            Clear()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Shows the U88 report filled with today's date and the fixed values below; no figures are
    ''' read from the database here.
    ''' </summary>
    Private Sub stampaU88PatentinoOrdInt()
        Try
            Dim errCode As Int16 = 0

            frmViewer = New ReportViewer(Report.U88PATENTINO_ORDINIINTERNI, Applicativo.TURISMO)
            Dim datiU88 As New DatiReportU88_PATENTINOORDINIINTERNI
            datiU88.numeroU88 = "???"
            datiU88.dataU88 = Date.Now.Date.ToString
            datiU88.totaleQuantita = ""
            datiU88.totaleImportoLordo = ""
            datiU88.aggi = ""
            datiU88.importoNetto = ""
            datiU88.importoComplessivo = ""
            datiU88.daziDoganali = ""
            frmViewer.DatiU88PATENTINOORDINIINTERNI = datiU88
            frmViewer.ShowDialog(Me)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the U88 header on the passed command within trans, using a fresh progressive id, the
    ''' company key and the current user, then advances the U88 counter and keeps the generated code
    ''' in _codU88. Errors are traced without a message box and set errCode to -1, so the caller
    ''' shows the error and rolls back.
    ''' </summary>
    Private Sub InsertU88Pat(ByVal pCmd As SqlCommand, ByVal trans As SqlTransaction, ByRef errCode As Int16)

        Try

            Dim prmCode As SqlParameter = Nothing

            With pCmd

                .Parameters.Clear()

                .Transaction = trans
                .CommandText = "SP_INSERT_U88PATENTINO"
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(pCmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                ' GetProgIdForCodeU88Pat also leaves the id in _iCount, which
                ' IncrementaContatoreU88Pat sends after the insert.
                AddParameter(pCmd, "@progid", ParameterDirection.Input, GetProgIdForCodeU88Pat(_conn, trans), SqlDbType.Int, 0)
                AddParameter(pCmd, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codVettore", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                AddParameter(pCmd, "@iban", ParameterDirection.Input, "", SqlDbType.VarChar, 50)
                AddParameter(pCmd, "@numero", ParameterDirection.Input, Integer.Parse(10101), SqlDbType.Int, 0)
                AddParameter(pCmd, "@data", ParameterDirection.Input, Date.Now.Date, SqlDbType.DateTime, 0)
                AddParameter(pCmd, "@codOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                prmCode = AddParameter(pCmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                If .ExecuteNonQuery > 0 Then
                    IncrementaContatoreU88Pat(pCmd)
                    ' prmCode still holds its output value after IncrementaContatoreU88Pat cleared
                    ' the collection, since the parameter object is kept here.
                    Me._codU88 = CStr(prmCode.Value)
                Else
                    MSG_ERR(ERRORINSERTONTABLE, True)
                End If
            End With
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try

    End Sub
    ''' <summary>
    ''' Reads the next U88 progressive id inside trans and keeps it in _iCount; unlike the other two
    ''' id readers it rethrows, so InsertU88Pat's catch sets errCode.
    ''' </summary>
    Private Function GetProgIdForCodeU88Pat(ByVal pConn As SqlConnection, ByVal trans As SqlTransaction) As String
        Dim cmd As SqlCommand = pConn.CreateCommand
        Dim prmProgId As New SqlParameter
        Try

            With cmd
                .Transaction = trans
                .CommandText = "SP_SELECT_PROGID_U88PATENTINO"
                .CommandType = CommandType.StoredProcedure
                prmProgId = AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Throw ex
        End Try
        _iCount = prmProgId.Value
        Return prmProgId.Value.ToString
    End Function
    ''' <summary>
    ''' Records _iCount through SP_INSERT_CONTATOREU88PATENTINO on the same command, so it keeps the
    ''' stored-procedure type and the transaction that InsertU88Pat set; it must run after
    ''' GetProgIdForCodeU88Pat has filled _iCount.
    ''' </summary>
    Private Sub IncrementaContatoreU88Pat(ByVal pCmd As SqlCommand)
        Try

            With pCmd
                .Parameters.Clear()
                .CommandText = "SP_INSERT_CONTATOREU88PATENTINO"
                AddParameter(pCmd, "@count", ParameterDirection.Input, _iCount, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Throw ex
        End Try
    End Sub

End Class
