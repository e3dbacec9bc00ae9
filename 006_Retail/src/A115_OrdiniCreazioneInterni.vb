' Builds internal orders from a per-workstation buffer of articles. The user picks an azienda and
' a deposito, finds articles by barcode, supplier code or name, and sets quantities in a dialog;
' the buffer lives in the database and FillGrid reloads it into a read-only grid. Lookups share
' the _conn field, which each handler opens and passes to CheckConnection when done, while the
' other queries make their own connections. Registering starts Spedisci on a worker thread, which
' writes each azienda/deposito group as header, items, send step and buffer removal in one
' transaction, while a modal progress form polls _iCurrent and _headerOrdine on a timer. When the
' worker ends, the tick handler runs SendOrdini, which passes each committed order code in
' _arrCodOrdine to _cMail.SpedisciOrdine.
Imports System.Data.SqlClient
Imports System.Threading

Imports ElriTor
Imports LIBOrdini
Imports LIBOrdini.Funzioni

Public Class A115_OrdiniCreazioneInterni
    ' *** GESTIONE RIDIMENSIONAMENTO FORM AL VOLO ***
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A115_OrdiniCreazioneInterni"
    Private Const MSGPREFX As String = "0019"

    ''' <summary>
    ''' The two offsets are added to the title and border sizes given to
    ''' GestioneRidimensionamentoForm; the constructor zeroes them when no MDI container is passed.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    Private _offsetMDIX As Decimal = 0D
    Private _offsetMDIY As Decimal = 0D

    ''' <summary>
    ''' Read once when the form is built, then used as the title of the progress form in
    ''' ShowProgressBar.
    ''' </summary>
    Private TITLE_PROGRESS_BAR As String = _DG("00190501")
    ''' <summary>
    ''' Loaded in the constructor; GetClienteGenerico reads the generic customer name from it for
    ''' every order line.
    ''' </summary>
    Private _handFileXmlApp As SostitutoHandlerXml

    ''' <summary>
    ''' Holds the single table ORDINIINTERNIBUFFER, which FillGrid replaces on each reload and binds
    ''' to the grid; Spedisci and FindInfoOrdineToSend filter it by azienda and deposito, and NewQta
    ''' and CallDeleteCurrentRowOnGrid change it through _currentRow.
    ''' </summary>
    Private _ds As DataSet = New DataSet
    Private _da As SqlDataAdapter
    ''' <summary>
    ''' Connection shared by the lookup handlers: each sets the string, opens it and hands it to
    ''' CheckConnection in Finally. Open throws on a connection that is already open, so these
    ''' handlers rely on the previous one having left it closed.
    ''' </summary>
    Private _conn As SqlConnection

    ''' <summary>
    ''' The article the quantity dialog works on; the barcode, list and grid paths fill it before
    ''' calling OpenFormUpdateQta, which reads Codice and writes Qta.
    ''' </summary>
    Private _articolo As Values.ArticoliOrdiniInterni

    ''' <summary>
    ''' Code of the azienda chosen in _cmbAzienda, set by _cmbAzienda_SelectedValueChanged and
    ''' passed to the deposito and article queries; it stays empty until a name resolves to a code.
    ''' </summary>
    Private _codazienda As String
    ''' <summary>
    ''' Last of the three search boxes to receive focus; the keyboard button types into it and then
    ''' replays its search.
    ''' </summary>
    Private _controlSelected As Control
    ''' <summary>
    ''' Row count per azienda/deposito group, from FindInfoOrdineToSend; CalculateMaxCount adds it
    ''' up into _maxCount.
    ''' </summary>
    Private _arrProgBar() As Integer
    Private _maxCount As Integer
    ''' <summary>
    ''' Steps done by the worker: written by Spedisci through IncrementIndexProgressBar and read by
    ''' the tick handler on the UI thread.
    ''' </summary>
    Private _iCurrent As Integer
    Friend WithEvents _frmQta As A116_OrdiniCreazioneInterniDati

#Region "Variabili Appoggio"
    ''' <summary>
    ''' Runs Spedisci; the tick handler checks IsAlive to decide when to close the progress form and
    ''' send the orders.
    ''' </summary>
    Private _tInserisce As Thread
    ''' <summary>
    ''' Progid last fetched for a header and for an order line, written back afterwards through the
    ''' counter procedures.
    ''' </summary>
    Private _iCount As Integer
    Private _iVociInOrdineCount As Integer

    ''' <summary>
    ''' _denFornitore, _numOrdine, _denPagamento and _codOrdine are set by InsertHeaderOrdine for
    ''' the current group and read by InsertVociInOrdineCliente, SpostaOrdineInRicezione,
    ''' RedimArrayOrders and SetErrorCaption, so within a group the header must be written first.
    ''' </summary>
    Private _denFornitore As String
    Private _numOrdine As Integer
    Private _denPagamento As String
    Private _codOrdine As String
    ''' <summary>
    ''' Set to -1 by Spedisci on the worker thread and by ShowProgressBar; _bnRegistra_Click reads
    ''' it after the progress form closes.
    ''' </summary>
    Private _perrCode As Int16
    ''' <summary>
    ''' _headerOrdine is the progress text for the group being written; _countOrdini is the number
    ''' of groups counted by FindInfoOrdineToSend.
    ''' </summary>
    Private _headerOrdine, _countOrdini As String
    ''' <summary>
    ''' Codes of committed orders indexed by group position; slots for failed groups and the spare
    ''' trailing slot stay Nothing.
    ''' </summary>
    Private _arrCodOrdine() As String
    Private _cMail As InviaOrdine
    Private _errorCaption As String
    Private _currentRow As Integer
#End Region

    ''' <summary>
    ''' Styles the grid, sizes and places the form, attaches it to the MDI container when one is
    ''' given, loads texts and XML settings, and finally loads this workstation's buffer, so rows
    ''' already in it show as soon as the form opens.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        MyBase.New()
        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            'formattazione del controllo DataGrid nel form tramite apposite funzioni
            'presenti in libreria
            FormattaGriglia()

            ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()
            _chiamante = chiamante


            ' *** GESTIONE MDI ***
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' *** GESTIONE RIDIMENSIONAMENTO FORM AL VOLO ***
            With Me
                .Width = 800
                .Height = 650
                .Font = New System.Drawing.Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New System.Drawing.Point(0, 0)

                ' Without an MDI container the offsets are reset, so the rescaling below uses only
                ' the global title and border sizes.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, New Decimal(1024), New Decimal(768), _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, New Decimal(800), New Decimal(650))

            ' CARICAMENTO IMMAGINI
            CaricaImmagini()

            ' CARICAMENTO TESTI
            CaricaTesti()

            ' *** GESTIONE VARIABILE MODALITA' ERRORE
            If _VG_errMode = 144 Then
            End If

            ' The path is relative, so it resolves against the process working directory, not the
            ' executable's folder.
            Me._handFileXmlApp = New SostitutoHandlerXml("..\..\Configs\Impostazioni.xml")

            'riempimento lo stack degli oggetti
            With Me

                'creo il dataset
                ._ds = New DataSet
                ' Both suggestion lists start hidden; LoadListBox shows one only when its query
                ' returns rows.
                ._lstCodArtFornitore.Visible = False
                ._lstDenominazioneArticolo.Visible = False

                ._codazienda = ""
                ' Kept for SendOrdini, which passes it each committed order code once registering
                ' has finished.
                ._cMail = New InviaOrdine(Me, _contenitoreMDI)
                _errorCaption = ""
            End With

            Dim errCode As Int16 = 0
            ' Loads rows left in the buffer for this workstation; a failure is shown but the form
            ' still opens with an empty grid.
            FillGrid(errCode)
            If errCode <> 0 Then
                VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
            End If
          
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the only table style of the grid. MappingName must match the table name used in
    ''' FillGrid or the DataGrid ignores the style. The add order fixes column indexes: 0
    ''' CODARTICOLO, 1 CODARTFORNITORE, 2 DENOMINAZIONE, 3 CONFEZIONE, 4 QTA, 5 GIACENZA, 6 AZIENDA,
    ''' 7 DEPOSITO; NewQta writes to index 4.
    ''' </summary>
    Private Sub FormattaGriglia()
        Try
            'creazione del tablestyle guida per la formattazione della griglia form di inserimento ordini
            Dim ts1 As New System.Windows.Forms.DataGridTableStyle
            With ts1
                .MappingName = "ORDINIINTERNIBUFFER"
                GestioneColoriApplicativo.StileGrigliaGeneralizzato(ts1)
            End With

            'Creazione delle singole colonne da aggiungere al datagrid
            'codArticolo
            Dim col3 As New System.Windows.Forms.DataGridTextBoxColumn
            With col3
                .MappingName = "CODARTICOLO"
                .HeaderText = _DG("00190502")
                ' Width 0 hides the column but keeps it in the style, so it still counts in the
                ' column indexes and its value stays available to the mouse handler.
                .Width = 0
                .ReadOnly = True
            End With
            ts1.GridColumnStyles.Add(col3)
            'CodArtFornitore
            Dim col4 As New System.Windows.Forms.DataGridTextBoxColumn
            With col4
                .MappingName = "CODARTFORNITORE"
                .HeaderText = _DG("00190503")
                .Width = 140
                .ReadOnly = True
            End With
            ts1.GridColumnStyles.Add(col4)
            'denominazione
            Dim colDen As New System.Windows.Forms.DataGridTextBoxColumn
            With colDen
                .MappingName = "DENOMINAZIONE"
                .HeaderText = _DG("00190504")
                .Width = 200
                .ReadOnly = True
            End With
            ts1.GridColumnStyles.Add(colDen)
            'confezione
            Dim col6 As New System.Windows.Forms.DataGridBoolColumn
            With col6
                .MappingName = "CONFEZIONE"
                .HeaderText = _DG("00190505")
                .Width = 0
                .ReadOnly = True
            End With
            ts1.GridColumnStyles.Add(col6)
            'qta
            Dim col7 As New System.Windows.Forms.DataGridTextBoxColumn
            With col7
                .MappingName = "QTA"
                .HeaderText = _DG("00190506")
                .Width = 100
                .ReadOnly = True
                .Alignment = HorizontalAlignment.Right
            End With
            ts1.GridColumnStyles.Add(col7)
            Dim col8 As New System.Windows.Forms.DataGridTextBoxColumn
            With col8
                .MappingName = "GIACENZA"
                .HeaderText = _DG("00190507")
                .Width = 100
                .ReadOnly = True
                .Alignment = HorizontalAlignment.Right
            End With
            ts1.GridColumnStyles.Add(col8)
            'azienda
            Dim colAzienda As New System.Windows.Forms.DataGridTextBoxColumn
            With colAzienda
                .MappingName = "AZIENDA"
                .HeaderText = _DG("00190508")
                .Width = 100
                .ReadOnly = True
            End With
            ts1.GridColumnStyles.Add(colAzienda)
            Dim col10 As New System.Windows.Forms.DataGridTextBoxColumn
            With col10
                .MappingName = "DEPOSITO"
                .HeaderText = _DG("00190509")
                .Width = 100
                .ReadOnly = True
            End With
            ts1.GridColumnStyles.Add(col10)

            'associazione delle colonne al datagrid e dello stile al datagrid rispettivamente
            With Me._gridArticoli
                ' Clearing first leaves exactly one style, so calling this again does not add a
                ' second mapping for the same table.
                .TableStyles.Clear()
                .TableStyles.Add(ts1)
            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    '----------------------------------------------------------------------
    ' CARICAMENTO IMMAGINI
    '----------------------------------------------------------------------
    Private Sub CaricaImmagini()
        Try
            With Me
                '
                ' FINE CARICAMENTO IMMAGINI
                '
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    '----------------------------------------------------------------------
    ' CARICAMENTO TESTI (TRADUZIONE LINGUA)
    '----------------------------------------------------------------------
    Private Sub CaricaTesti()
        ' Sets every caption from _DG by key; the title gets three leading spaces before the
        ' translated text.
        Try
            With Me
                ' *** RECUPERO TRADUZIONI ***
                'intestazioni
                'titolo della maschera
                .Text = "   " & _DG("00190001")
                'caption group box info per ordine
                ._gbInfo.Text = _DG("00190002")
                'caption label azienda
                ._lblAzienda.Text = _DG("00190003")
                'caption label deposito
                ._lblDeposito.Text = _DG("00190004")
                'caption groupbox ricerca
                ._gbRicerca.Text = _DG("00190005")
                'caption label barcode
                ._lblCodiceABarre.Text = _DG("00190006")
                'caption label denominazione
                ._lblDenominazioneArticolo.Text = _DG("00190007")
                'caption label codice articolo fornitore
                ._lblCodArtFornitore.Text = _DG("00190008")
                'caption button tastiera
                ._bnTastiera.Text = _DG("00190009")
                'caption button annulla
                ._bnAnnulla.Text = _DG("00190010")
                'caption button genera
                ._bnGenera.Text = _DG("00190011")
                'caption button registra
                ._bnRegistra.Text = _DG("00190012")
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' If this workstation still has buffered rows, the user chooses between keeping the form open
    ''' (Cancel) and closing while erasing the buffer. An empty buffer, or a failed check (which
    ''' returns False), closes without asking.
    ''' </summary>
    Private Sub Me_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            Dim errCode As Int16 = 0
            If CheckArticoliIsNotEmpty(errCode) Then
                If Not VisualizzazioneMessaggi.MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING, True) Then
                    e.Cancel = True
                Else
                    ResetOrdini(errCode)
                    If errCode <> 0 Then
                        VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
                    End If
                End If
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Disposes the rescaler and then asks GestioneMemoria to clean up; a False result becomes an
    ''' exception, so it is reported on the same path as other failures.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' *** GESTIONE RIDIMENSIONAMENTO FORM AL VOLO (sempre in fondo alla gestione eventi) ***
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' Svuoto l' Hash Map (Gestione Memoria)
            If Not GestioneMemoria.Clean_GC() Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Also acts as close: with an empty buffer it closes the form, and Me_Closing then finds
    ''' nothing to ask about. With rows it asks, erases this workstation's buffer, reloads the now
    ''' empty grid and clears the inputs, leaving focus on the azienda combo. Declining changes
    ''' nothing.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            Dim errCode As Int16 = 0
            If CheckArticoliIsNotEmpty(errCode) Then
                'annullo tutto, alla richiesta di conferma
                If VisualizzazioneMessaggi.MSG_QUESTION(WARNINGCANCELOPERATION, True) Then
                    ResetOrdini(errCode)

                    FillGrid(errCode)
                    If errCode <> 0 Then
                        VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
                        Return
                    End If

                    Dim currentControl As Object = _cmbAzienda
                    Clear(currentControl, True)
                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' startObject is a late-bound Object, so any control passed in gets Focus; with clean False
    ''' only the focus moves and typed values stay.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean Then
            ClearInput(Me)
        End If
        startObject.Focus()
    End Sub

    ''' <summary>
    ''' Asks the database, not the grid, whether this workstation's buffer has rows, through an
    ''' output bit. On any exception it returns False with errCode -1, so callers treat a failed
    ''' check as an empty buffer.
    ''' </summary>
    Private Function CheckArticoliIsNotEmpty(ByRef errCode As Int16) As Boolean
        Dim fArts As Boolean
        Dim SQLConnection As SqlConnection = Nothing
        Dim myCmd As SqlCommand = Nothing
        Dim _rtnValue As SqlParameter

        Try
            If IsNothing(SQLConnection) Then
                SQLConnection = New SqlConnection
            End If
            SQLConnection.ConnectionString = GestioneDB.getStringConnection
            SQLConnection.Open()

            myCmd = SQLConnection.CreateCommand()
            With myCmd
                .CommandText = "SP_CHECKONCLOSE_ORDINIINTERNIBUFFER_BYCODPOSTAZIONE"
                .CommandType = CommandType.StoredProcedure

                ' AppParameters.Postazione scopes every buffer query in this form to this
                ' workstation.
                AddParameter(myCmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                _rtnValue = AddParameter(myCmd, "@fArticoli", ParameterDirection.Output, False, SqlDbType.Bit, 1)

                .ExecuteNonQuery()

                If Not _rtnValue.GetType().ToString.Equals("System.DBNull") Then
                    ' Boolean.Parse takes the bit's text form, True or False.
                    fArts = Boolean.Parse(_rtnValue.Value.ToString)
                Else
                    fArts = False
                End If
            End With
        Catch ex As Exception
            'Effettuo il tracciamento dell'errore
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        Finally
            CheckConnection(SQLConnection)
        End Try
        Return fArts
    End Function

    Private Sub _txtCodiceABarre_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtCodiceABarre.GotFocus
        _controlSelected = _txtCodiceABarre
    End Sub

    ''' <summary>
    ''' Only Enter on a non-empty box starts a lookup, but _conn is opened before the key test, so
    ''' every keystroke opens it and Finally hands it back. The lookup needs both azienda and
    ''' deposito; if one is missing it says which and focuses that combo.
    ''' </summary>
    Private Sub _txtCodiceABarre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtCodiceABarre.KeyPress
        Dim _myCmd As SqlCommand = Nothing
        Dim _rdr As SqlDataReader
        Dim errCode As Int16 = 0

        Try
            'se non  vero crea un nuovo oggetto sqlconnection passandogli la stringa di connessione necessaria.
            If IsNothing(_conn) Then _conn = New SqlConnection

            'apre la connessione
            _conn.ConnectionString = GestioneDB.getStringConnection
            _conn.Open()

            If e.KeyChar = ChrW(Keys.Enter) And Not _txtCodiceABarre.Text.Equals("") Then
                ' Marking the key handled keeps the Enter character out of the text box.
                e.Handled = True

                If Not Me._cmbAzienda.Text.Equals("") Then
                    If Not Me._cmbDeposito.Text.Equals("") Then

                        _myCmd = _conn.CreateCommand()
                        With _myCmd
                            .CommandType = CommandType.StoredProcedure
                            .CommandText = "SP_SELECT_CODARTICOLO_BY_BARCODES_AND_DEPOSITO"

                            AddParameter(_myCmd, "@codeBarcode", ParameterDirection.Input, _txtCodiceABarre.Text, SqlDbType.NChar, 20)
                            AddParameter(_myCmd, "@deposito", ParameterDirection.Input, Me._cmbDeposito.Text, SqlDbType.VarChar, 200)
                            ' The azienda is identified by _codazienda, not by the combo text, so
                            ' it must have been resolved by the selection handler first.
                            AddParameter(_myCmd, "@codazienda", ParameterDirection.Input, _codazienda, SqlDbType.NChar, 3)

                        End With

                        _rdr = _myCmd.ExecuteReader()
                        ' Reset to its default before reading, so a barcode that matches nothing
                        ' leaves Codice as Nothing and OpenFormUpdateQta reports the article as
                        ' absent; if several rows come back, the last one read wins.
                        _articolo = Nothing
                        With _rdr
                            While .Read()
                                _articolo.Codice = .Item("CODARTICOLO").ToString
                                _articolo.CodArtFornitore = .Item("CODARTFORN").ToString
                                _articolo.Giacenza = .Item("GIACENZA").ToString
                                _articolo.Denominazione = .Item("DESCRIZIONE").ToString
                                ' CONFEZIONE must read as True or False; any other text makes
                                ' Boolean.Parse throw, and the Catch reports it.
                                _articolo.Confezione = Boolean.Parse(.Item("CONFEZIONE").ToString)
                                _articolo.Azienda = Me._cmbAzienda.Text
                                _articolo.Deposito = Me._cmbDeposito.Text
                            End While
                        End With
                        _rdr.Close()

                        OpenFormUpdateQta(errCode)
                        If errCode <> 0 Then
                            VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
                        End If


                        ' The three search boxes are emptied whatever happened in the dialog,
                        ' ready for the next scan.
                        _txtCodiceABarre.Text = ""
                        _txtCodArtFornitore.Text = ""
                        _txtDenominazioneArticolo.Text = ""
                        Clear(_txtCodiceABarre, False)

                    Else
                        VisualizzazioneMessaggi.MSG_ERR(ERROR_DEPOSITO_NON_VALORIZZAT0, True)
                        Clear(Me._cmbDeposito, False)
                    End If
                Else
                    VisualizzazioneMessaggi.MSG_ERR(ERROR_AZIENDA_NON_VALORIZZATA, True)
                    Clear(Me._cmbAzienda, False)
                End If
            End If

        Catch ex As Exception
            'Effettuo il tracciamento dell'errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the barcode, list and grid paths. It asks the database for the quantity already
    ''' buffered for _articolo.Codice: 0 (also when the output is NULL) means a new article, so the
    ''' dialog opens in insert mode and the grid is reloaded to show the added row. A positive
    ''' quantity opens it for editing and then reselects the row found by
    ''' SelectRowOnGridByCodArticolo.
    ''' </summary>
    Private Sub OpenFormUpdateQta(ByRef errCode As Int16)
        Try
            ' In VB a string compared with = Nothing is also equal when it is empty, so an empty
            ' code counts as not found too.
            If Not _articolo.Codice = Nothing Then
                _articolo.Qta = GetQtaRiodinoByCodArticle(errCode).ToString
                If errCode <> 0 Then
                    Exit Sub
                End If
                SelectRowOnGridByCodArticolo(_articolo.Codice, errCode)
                Select Case errCode
                    Case 0

                        Dim isJustIns As Boolean = False
                        ' Qta is stored as text and parsed back; both conversions use the current
                        ' culture, so the round trip returns the same number. Example: an article
                        ' buffered with 5 opens the edit dialog on its row.
                        If Double.Parse(_articolo.Qta) = 0 Then
                            _frmQta = New A116_OrdiniCreazioneInterniDati(Me, Nothing, 0, 0, True, _articolo)
                            isJustIns = True
                        ElseIf Double.Parse(_articolo.Qta) > 0 Then
                            _frmQta = New A116_OrdiniCreazioneInterniDati(Me, Nothing, 0, 0, False, _articolo)
                        End If

                        With _frmQta
                            .ShowDialog(Me)
                        End With

                        ' A new row changes the table, so only a reload shows it; an edit keeps
                        ' row positions, so reselecting _currentRow is enough.
                        If isJustIns = True Then
                            FillGrid(errCode)
                        Else
                            SelectCurrentRowOnGrid()
                        End If

                    Case Else
                        VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
                        Exit Sub
                End Select
            Else
                VisualizzazioneMessaggi.MSG_INFO(ERROR_ARTICOLO_NON_PRESENTE_CREAZIONEORDINIINTERNIFORM, True)
            End If
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        End Try
    End Sub

    Private Sub SelectCurrentRowOnGrid()
        Try
            If Not IsNothing(_currentRow) Then
                _gridArticoli.CurrentRowIndex = _currentRow
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Scans the whole buffer table and keeps the index of the last row whose code matches; with no
    ''' match, _currentRow keeps its previous value. Example: rows with codes A, B, A searched for A
    ''' leave _currentRow at 2.
    ''' </summary>
    Private Sub SelectRowOnGridByCodArticolo(ByVal codiceArticolo As String, ByRef errCode As Int16)
        Try
            Dim iCount As Integer = 0
            For Each _row As DataRow In _ds.Tables("ORDINIINTERNIBUFFER").Rows
                If _row.Item("CODARTICOLO").Equals(codiceArticolo) Then
                    _currentRow = iCount
                End If
                iCount = iCount + 1
            Next
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        End Try
    End Sub

    Private Sub _txtCodArtFornitore_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtCodArtFornitore.GotFocus
        _controlSelected = _txtCodArtFornitore
    End Sub

#Region "TextBox e ListBox Codice Articolo Fornitore"
    ''' <summary>
    ''' Each key release in the supplier-code box refreshes its suggestion list through LoadListBox,
    ''' which also handles Down to move into the list.
    ''' </summary>
    Private Sub _txtCodArtFornitore_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtCodArtFornitore.KeyUp
        Try
            Dim errCode As Int16 = 0
            LoadListBox(Me._lstCodArtFornitore, Me._txtCodArtFornitore, e, errCode)
            If errCode <> 0 Then
                VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking a suggestion loads that article and opens the quantity dialog through
    ''' SelectItemFromListBox, then empties the three search boxes and returns focus to the barcode
    ''' box. Like every search path, it first requires both azienda and deposito.
    ''' </summary>
    Private Sub _lstCodArtFornitore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstCodArtFornitore.Click
        Try
            Dim errCode As Int16 = 0

            If Not Me._cmbAzienda.Text.Equals("") Then
                If Not Me._cmbDeposito.Text.Equals("") Then
                    SelectItemFromListBox(Me._lstCodArtFornitore, Me._txtCodArtFornitore, errCode)

                    If errCode <> 0 Then
                        VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
                    End If


                    _txtCodiceABarre.Text = ""
                    _txtCodArtFornitore.Text = ""
                    _txtDenominazioneArticolo.Text = ""
                    Clear(Me._txtCodiceABarre, False)

                Else
                    VisualizzazioneMessaggi.MSG_ERR(ERROR_DEPOSITO_NON_VALORIZZAT0, True)
                    Clear(Me._cmbDeposito, False)
                End If
            Else
                VisualizzazioneMessaggi.MSG_ERR(ERROR_AZIENDA_NON_VALORIZZATA, True)
                Clear(Me._cmbAzienda, False)
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Return in the list does the same as a click, so a suggestion can be picked with the keyboard
    ''' alone.
    ''' </summary>
    Private Sub _lstCodArtFornitore_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _lstCodArtFornitore.KeyDown
        Try
            Dim errCode As Int16 = 0

            If e.KeyCode = Keys.Return Then

                If Not Me._cmbAzienda.Text.Equals("") Then
                    If Not Me._cmbDeposito.Text.Equals("") Then
                        SelectItemFromListBox(Me._lstCodArtFornitore, Me._txtCodArtFornitore, errCode)

                        If errCode <> 0 Then
                            VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
                        End If


                        _txtCodiceABarre.Text = ""
                        _txtCodArtFornitore.Text = ""
                        _txtDenominazioneArticolo.Text = ""
                        Clear(Me._txtCodiceABarre, False)

                    Else
                        VisualizzazioneMessaggi.MSG_ERR(ERROR_DEPOSITO_NON_VALORIZZAT0, True)
                        Clear(Me._cmbDeposito, False)
                    End If
                Else
                    VisualizzazioneMessaggi.MSG_ERR(ERROR_AZIENDA_NON_VALORIZZATA, True)
                    Clear(Me._cmbAzienda, False)
                End If

            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the list when focus leaves the text box, except when focus has gone into the list
    ''' itself, as happens when LoadListBox handles Down.
    ''' </summary>
    Private Sub _txtCodArtFornitore_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtCodArtFornitore.LostFocus
        Try
            If Not Me._lstCodArtFornitore.ContainsFocus Then
                Me._lstCodArtFornitore.Visible = False
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the list always hides it, whether or not an item was picked.
    ''' </summary>
    Private Sub _lstCodArtFornitore_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstCodArtFornitore.LostFocus
        Try
           
            Me._lstCodArtFornitore.Visible = False
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
#End Region

    Private Sub _txtDenominazioneArticolo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDenominazioneArticolo.GotFocus
        _controlSelected = _txtDenominazioneArticolo
    End Sub

#Region "TextBox e ListBox Denominazione Articolo"
    ''' <summary>
    ''' Same suggestion behaviour as the supplier-code box, driven by article names.
    ''' </summary>
    Private Sub _txtDenominazioneArticolo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtDenominazioneArticolo.KeyUp
        Try
            Dim errCode As Int16 = 0
            LoadListBox(Me._lstDenominazioneArticolo, Me._txtDenominazioneArticolo, e, errCode)
            If errCode <> 0 Then
                VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Name-list twin of the supplier-code click: loads the article by its name and opens the
    ''' quantity dialog, with the same azienda and deposito checks and the same clean-up afterwards.
    ''' </summary>
    Private Sub _lstDenominazioneArticolo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstDenominazioneArticolo.Click
        Try
            Dim errCode As Int16 = 0

            If Not Me._cmbAzienda.Text.Equals("") Then
                If Not Me._cmbDeposito.Text.Equals("") Then
                    SelectItemFromListBox(Me._lstDenominazioneArticolo, Me._txtDenominazioneArticolo, errCode)

                    If errCode <> 0 Then
                        VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
                    End If


                    _txtCodiceABarre.Text = ""
                    _txtCodArtFornitore.Text = ""
                    _txtDenominazioneArticolo.Text = ""
                    Clear(Me._txtCodiceABarre, False)

                Else
                    VisualizzazioneMessaggi.MSG_ERR(ERROR_DEPOSITO_NON_VALORIZZAT0, True)
                    Clear(Me._cmbDeposito, False)
                End If
            Else
                VisualizzazioneMessaggi.MSG_ERR(ERROR_AZIENDA_NON_VALORIZZATA, True)
                Clear(Me._cmbAzienda, False)
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Return in the name list acts like a click on the selected name.
    ''' </summary>
    Private Sub _lstDenominazioneArticolo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _lstDenominazioneArticolo.KeyDown
        Try
            Dim errCode As Int16 = 0

            If e.KeyCode = Keys.Return Then
                If Not Me._cmbAzienda.Text.Equals("") Then
                    If Not Me._cmbDeposito.Text.Equals("") Then
                        SelectItemFromListBox(Me._lstDenominazioneArticolo, Me._txtDenominazioneArticolo, errCode)

                        If errCode <> 0 Then
                            VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
                        End If

                        _txtCodiceABarre.Text = ""
                        _txtCodArtFornitore.Text = ""
                        _txtDenominazioneArticolo.Text = ""
                        Clear(Me._txtCodiceABarre, False)

                    Else
                        VisualizzazioneMessaggi.MSG_ERR(ERROR_DEPOSITO_NON_VALORIZZAT0, True)
                        Clear(Me._cmbDeposito, False)
                    End If
                Else
                    VisualizzazioneMessaggi.MSG_ERR(ERROR_AZIENDA_NON_VALORIZZATA, True)
                    Clear(Me._cmbAzienda, False)
                End If
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the name list unless focus has moved into it.
    ''' </summary>
    Private Sub _txtDenominazioneArticolo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDenominazioneArticolo.LostFocus
        Try
            If Not Me._lstDenominazioneArticolo.ContainsFocus Then
                Me._lstDenominazioneArticolo.Visible = False
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub _lstDenominazioneArticolo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstDenominazioneArticolo.LostFocus
        Try
            Me._lstDenominazioneArticolo.Visible = False
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "SHARE METHODs Load, Kay, Select"
    ''' <summary>
    ''' Fills list l with suggestions for the text of c; the procedure is chosen from the list's
    ''' Name by OttieniProcedura. With text present, Down while the list is visible moves focus into
    ''' it and selects item 0 without a query; otherwise the prefix is sent and the list is shown
    ''' only if rows come back. An empty box hides the list. Filling one list hides the other, so at
    ''' most one is visible.
    ''' </summary>
    Private Sub LoadListBox(ByVal l As ListBox, ByVal c As Control, ByVal e As System.Windows.Forms.KeyEventArgs, ByRef errCode As Int16)
        Dim myCmd As SqlCommand = Nothing
        Dim _rdr As SqlDataReader
        Dim rowsCount As Integer
        Try

            'Se non e' valorizzata
            If IsNothing(_conn) Then
                'crea un nuovo oggetto sqlconnection passando la stringa di connessione
                _conn = New SqlConnection
            End If

            'apre la connessione
            _conn.ConnectionString = GestioneDB.getStringConnection
            _conn.Open()

            If c.Text.Length > 0 And Not (c.Text.Equals("")) Then

               
                If e.KeyCode = Keys.Down And l.Visible = True And l.Items.Count > 0 Then
                    l.Focus()
                    l.SelectedIndex = 0
                    ' Exit Sub still runs Finally, so _conn reaches CheckConnection on this path
                    ' too.
                    Exit Sub
                End If

                'se non vuoto o diverso da stringa non ricercare nulla
                myCmd = _conn.CreateCommand()
                With myCmd
                    OttieniProcedura(myCmd, l)
                    .CommandType = CommandType.StoredProcedure
                    'prefisso da coversione della stringa in minuscolo
                    AddParameter(myCmd, "@prefx", ParameterDirection.Input, c.Text, SqlDbType.NVarChar)
                End With

                _rdr = myCmd.ExecuteReader()
                rowsCount = 0
                With _rdr
                    l.Items.Clear()
                    While .Read()
                        ' The column read depends on the list's Name; a list with any other name
                        ' gets no items and ends up hidden.
                        If l.Name.Equals("_lstCodArtFornitore") Then
                            l.Items.Add(.Item("CODARTFORNITORE"))
                            Me._lstDenominazioneArticolo.Visible = False
                            rowsCount += 1
                        Else
                            If l.Name.Equals("_lstDenominazioneArticolo") Then
                                l.Items.Add(.Item("DENOMINAZIONE"))
                                Me._lstCodArtFornitore.Visible = False
                                rowsCount += 1
                            End If
                        End If

                    End While
                End With

                If rowsCount > 0 Then
                    l.Visible = True
                Else
                    l.Visible = False
                End If

            Else
                l.Visible = False
            End If

        Catch ex As Exception
            'Effettuo il tracciamento dell'errore
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    Private Sub OttieniProcedura(ByRef pCmd As SqlCommand, ByVal lstControl As ListBox)
        With pCmd
            If lstControl.Name.Equals("_lstCodArtFornitore") Then
                .CommandText = "SP_SELECT_ART_FORN_BYPREFISSO"
                AddParameter(pCmd, "@denFornitore", ParameterDirection.Input, "", SqlDbType.NVarChar)
            Else
                If lstControl.Name.Equals("_lstDenominazioneArticolo") Then
                    .CommandText = "SP_SELECT_DEN_ART_BYPREFISSO"
                    AddParameter(pCmd, "@denFornitore", ParameterDirection.Input, "", SqlDbType.NVarChar)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Does nothing without a selection (-1). The selected text is looked up as a name or as a
    ''' supplier code depending on the list, and the list is hidden after use.
    ''' </summary>
    Private Sub SelectItemFromListBox(ByVal l As ListBox, ByVal c As Control, ByRef errCode As Int16)
        Try
            If l.SelectedIndex > -1 Then
                If l.Name.Equals("_lstDenominazioneArticolo") Then
                    ExtractArticolo(l.Items(l.SelectedIndex).ToString, True, errCode)
                ElseIf l.Name.Equals("_lstCodArtFornitore") Then
                    ExtractArticolo(l.Items(l.SelectedIndex).ToString, False, errCode)

                End If
                l.Visible = False
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            errCode = -1
        End Try
     
    End Sub

    ''' <summary>
    ''' Same fill as the barcode path, but keyed by the chosen name (isDenominazione True) or
    ''' supplier code, always limited by the deposito text and _codazienda. _articolo is reset
    ''' first, so text that matches nothing makes OpenFormUpdateQta report the article as absent.
    ''' </summary>
    Private Sub ExtractArticolo(ByVal denArticoloOrCodArtForn As String, ByVal isDenominazione As Boolean, ByRef errCode As Int16)
        Dim _myCmd As SqlCommand = Nothing
        Dim _rdr As SqlDataReader
        Dim _rtnValue As SqlParameter = New SqlParameter
        Try
            'se non  vero crea un nuovo oggetto sqlconnection passandogli la stringa di connessione necessaria.
            If IsNothing(_conn) Then _conn = New SqlConnection

            'apre la connessione
            _conn.ConnectionString = GestioneDB.getStringConnection
            _conn.Open()

            _myCmd = _conn.CreateCommand()
            With _myCmd
                .CommandType = CommandType.StoredProcedure

                If isDenominazione Then
                    .CommandText = "SP_SELECT_ARTICOLO_BY_DENOMINAZIONE_E_DEPOSITO"
                    AddParameter(_myCmd, "@denArticolo", ParameterDirection.Input, denArticoloOrCodArtForn, SqlDbType.NVarChar)

                Else
                    .CommandText = "SP_SELECT_ARTICOLO_BY_CODARTFORN_AND_DEPOSITO"
                    AddParameter(_myCmd, "@codArtFornitore", ParameterDirection.Input, denArticoloOrCodArtForn, SqlDbType.NChar, 16)

                End If

                AddParameter(_myCmd, "@deposito", ParameterDirection.Input, Me._cmbDeposito.Text, SqlDbType.VarChar, 200)
                AddParameter(_myCmd, "@codazienda", ParameterDirection.Input, _codazienda, SqlDbType.NChar, 3)


            End With

            _rdr = _myCmd.ExecuteReader()
            _articolo = Nothing

            With _rdr
                While .Read()
                    _articolo.Codice = .Item("CODARTICOLO").ToString
                    _articolo.CodArtFornitore = .Item("CODARTFORN").ToString
                    _articolo.Giacenza = .Item("GIACENZA").ToString
                    _articolo.Denominazione = .Item("DESCRIZIONE").ToString
                    _articolo.Confezione = Boolean.Parse(.Item("CONFEZIONE").ToString)
                    _articolo.Azienda = Me._cmbAzienda.Text
                    _articolo.Deposito = Me._cmbDeposito.Text
                End While
            End With
            _rdr.Close()
            ' Called while _conn is still open; OpenFormUpdateQta uses its own connections, and
            ' _conn goes to CheckConnection only after the dialog has closed.
            OpenFormUpdateQta(errCode)

        Catch ex As Exception
            'Effettuo il tracciamento dell'errore
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        Finally
            CheckConnection(_conn)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Reloads the azienda names from the database on every drop-down, so new entries appear
    ''' without reopening the form; the leading blank item lets the user choose no azienda.
    ''' </summary>
    Private Sub _cmbAzienda_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbAzienda.DropDown
        Dim _myCmd As SqlCommand = Nothing
        Dim _rdr As SqlDataReader
        Try
            'se non  vero crea un nuovo oggetto sqlconnection passandogli la stringa di connessione necessaria.
            If IsNothing(_conn) Then _conn = New SqlConnection

            'apre la connessione
            _conn.ConnectionString = GestioneDB.getStringConnection
            _conn.Open()

            _myCmd = _conn.CreateCommand()
            With _myCmd
                .CommandText = "SP_SELECT_DENOMINAZIONE_AZIENDE"
                .CommandType = CommandType.StoredProcedure
                _rdr = .ExecuteReader()
            End With

            Me._cmbAzienda.Items.Clear()
            Me._cmbAzienda.Items.Add("")
            With _rdr
                While .Read()
                    WriteOnComboBox(Me._cmbAzienda, _rdr.Item(0))
                End While
                .Close()
            End With
        Catch ex As Exception
            'Effettuo il tracciamento dell'errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try

    End Sub

    ''' <summary>
    ''' Needs an azienda name in the combo and lists the depositi for _codazienda; the list is
    ''' refilled on each drop-down with a leading blank item.
    ''' </summary>
    Private Sub _cmbDeposito_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbDeposito.DropDown
        Dim _myCmd As SqlCommand = Nothing
        Dim _rdr As SqlDataReader
        Try
            Dim errCode As Int16 = 0
            'se non  vero crea un nuovo oggetto sqlconnection passandogli la stringa di connessione necessaria.
            If IsNothing(_conn) Then _conn = New SqlConnection

            'apre la connessione
            _conn.ConnectionString = GestioneDB.getStringConnection
            _conn.Open()

            If Not Me._cmbAzienda.Text.Equals("") Then

                _myCmd = _conn.CreateCommand()
                With _myCmd
                    .CommandText = "SP_SELECT_DENOMINAZIONE_DEPOSITI_BY_CODAZIENDA"
                    .CommandType = CommandType.StoredProcedure
                    AddParameter(_myCmd, "@codeazienda", ParameterDirection.Input, _codazienda, SqlDbType.NChar, 16)
                    _rdr = .ExecuteReader()
                End With

                Me._cmbDeposito.Items.Clear()
                Me._cmbDeposito.Items.Add("")
                With _rdr
                    While .Read()
                        WriteOnComboBox(Me._cmbDeposito, _rdr.Item(0))
                    End While
                    .Close()
                End With
            Else
                VisualizzazioneMessaggi.MSG_ERR(ERROR_AZIENDA_NON_VALORIZZATA, True)
                Clear(Me._cmbAzienda, False)
            End If
        Catch ex As Exception
            'Effettuo il tracciamento dell'errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Resolves the name in _cmbAzienda to a code through an output parameter; on failure it
    ''' returns an empty string with errCode -1.
    ''' </summary>
    Private Function GetCodAziendaByDenominazione(ByRef errCode As Int16) As String
        Dim SQLConnection As SqlConnection
        Dim myCmd As SqlCommand
        Dim _rtnValue As SqlParameter
        Dim _codAzienda As String = ""

        myCmd = Nothing
        SQLConnection = Nothing
        Try
            ' come prima cosa cerco di aprire il DB
            'se non  vero crea un nuovo oggetto sqlconnection passandogli la stringa di connessione necessaria.
            If IsNothing(SQLConnection) Then
                SQLConnection = New SqlConnection
            End If
            'apre la connessione
            SQLConnection.ConnectionString = GestioneDB.getStringConnection
            SQLConnection.Open()

            myCmd = SQLConnection.CreateCommand()
            With myCmd
                .CommandText = "SP_GET_CODAZIENDA_BY_DENOMINAZIONE"
                .CommandType = CommandType.StoredProcedure

                AddParameter(myCmd, "@denominazione", ParameterDirection.Input, Me._cmbAzienda.Text, SqlDbType.VarChar, 100)
                _rtnValue = AddParameter(myCmd, "@codazienda", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                .ExecuteNonQuery()

                If Not _rtnValue.GetType().ToString.Equals("System.DBNull") Then
                    _codAzienda = _rtnValue.Value.ToString
                End If
            End With

        Catch ex As Exception
            'Effettuo il tracciamento dell'errore
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        Finally
            'eseguo sempre il controllo sullo stato della connessione
            CheckConnection(SQLConnection)
        End Try

        Return _codAzienda

    End Function


    ''' <summary>
    ''' Runs on every selection change, including the blank item. A missing or empty code clears
    ''' _codazienda and the deposito items; a different code is stored, the deposito items are
    ''' cleared and focus moves there, so a deposito list from the old azienda cannot stay; the same
    ''' code changes nothing.
    ''' </summary>
    Private Sub _cmbAzienda_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbAzienda.SelectedValueChanged
        Try

            Dim errCode As Int16 = 0
            Dim _codAziendaTmp As String = GetCodAziendaByDenominazione(errCode)
            If errCode <> 0 Then
                VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
                Exit Sub
            End If

            If _codAziendaTmp = Nothing Then
                _codazienda = ""
                Me._cmbDeposito.Items.Clear()
                Exit Sub
            Else
                If _codAziendaTmp.Equals("") Then
                    Me._cmbDeposito.Items.Clear()
                    _codazienda = ""
                    Exit Sub
                Else
                    If Not _codAziendaTmp.Equals(_codazienda) Then
                        _codazienda = _codAziendaTmp
                        Me._cmbDeposito.Items.Clear()
                        Clear(Me._cmbDeposito, False)
                    End If
                End If
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads this workstation's buffer into a fresh table and rebinds the grid. The old table is
    ''' removed first because Fill into an existing table merges rows by key or appends them, which
    ''' would leave stale or doubled rows.
    ''' </summary>
    Private Sub FillGrid(ByRef errCode As Int16)
        Dim myCmd As SqlCommand = Nothing
        Dim SQLConnection As SqlConnection = Nothing
        Try
            If IsNothing(SQLConnection) Then
                SQLConnection = New SqlConnection
            End If
            SQLConnection.ConnectionString = GestioneDB.getStringConnection
            SQLConnection.Open()

            myCmd = SQLConnection.CreateCommand()
            With myCmd
                .CommandText = "SP_SELECT_ORDINIINTERNIBUFFER_BYCODPOSTAZIONE"
                .CommandType = CommandType.StoredProcedure

                AddParameter(myCmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            End With

            Me._da = New SqlDataAdapter(myCmd)

            If Me._ds.Tables.Contains("ORDINIINTERNIBUFFER") Then Me._ds.Tables.Remove("ORDINIINTERNIBUFFER")
            Me._da.Fill(Me._ds, "ORDINIINTERNIBUFFER")
            ' The grid is read-only: its table offers no new row (offered one while empty, Mono's DataGrid throws when it gets or loses the focus)
            If Type.GetType("Mono.Runtime") IsNot Nothing Then Me._ds.Tables("ORDINIINTERNIBUFFER").DefaultView.AllowNew = False

            'associo al datagrid il datatable
            Me._gridArticoli.DataSource = Me._ds.Tables("ORDINIINTERNIBUFFER")

        Catch ex As Exception
            'Effettuo il tracciamento dell'errore
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        Finally
            CheckConnection(SQLConnection)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the quantity buffered for _articolo.Codice at this workstation; a NULL output leaves
    ''' the result at 0, which OpenFormUpdateQta reads as a new article. On failure it also returns
    ''' 0 but sets errCode -1, which OpenFormUpdateQta checks first.
    ''' </summary>
    Private Function GetQtaRiodinoByCodArticle(ByRef errCode As Int16) As Double
        Dim SQLConnection As SqlConnection
        Dim myCmd As SqlCommand
        Dim _rtnValue As SqlParameter
        Dim _qta As Double

        myCmd = Nothing
        SQLConnection = Nothing
        Try
            ' come prima cosa cerco di aprire il DB
            'se non  vero crea un nuovo oggetto sqlconnection passandogli la stringa di connessione necessaria.
            If IsNothing(SQLConnection) Then
                SQLConnection = New SqlConnection
            End If
            'apre la connessione
            SQLConnection.ConnectionString = GestioneDB.getStringConnection
            SQLConnection.Open()

            myCmd = SQLConnection.CreateCommand()
            With myCmd
                .CommandText = "SP_SELECT_QTA_ORDINEINTERNO_BYCODARTICOLO"
                .CommandType = CommandType.StoredProcedure

                AddParameter(myCmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                AddParameter(myCmd, "@codArticolo", ParameterDirection.Input, Me._articolo.Codice, SqlDbType.NChar, 16)
                _rtnValue = AddParameter(myCmd, "@qta", ParameterDirection.Output, 0.0, SqlDbType.Float)

                .ExecuteNonQuery()

                If Not _rtnValue.Value.GetType().ToString.Equals("System.DBNull") Then
                    _qta = Double.Parse(_rtnValue.Value.ToString)
                End If
            End With

        Catch ex As Exception
            'Effettuo il tracciamento dell'errore
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        Finally
            'eseguo sempre il controllo sullo stato della connessione
            CheckConnection(SQLConnection)
        End Try

        Return _qta
    End Function

    ''' <summary>
    ''' Erases every buffered row of this workstation, whatever the azienda or deposito; used on
    ''' close and on cancel.
    ''' </summary>
    Private Function ResetOrdini(ByRef errCode As Int16) As Boolean
        Dim SQLConnection As SqlConnection = Nothing
        Dim myCmd As SqlCommand = Nothing
        Try
            ' come prima cosa cerco di aprire il DB
            'se non  vero crea un nuovo oggetto sqlconnection passandogli la stringa di connessione necessaria.
            If IsNothing(SQLConnection) Then
                SQLConnection = New SqlConnection
            End If
            'apre la connessione
            SQLConnection.ConnectionString = GestioneDB.getStringConnection
            SQLConnection.Open()

            myCmd = SQLConnection.CreateCommand()
            With myCmd
                .CommandText = "SP_ERASE_ORDINEINTERNO_BYCODPOSTAZIONE"
                .CommandType = CommandType.StoredProcedure

                AddParameter(myCmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            'Effettuo il tracciamento dell'errore
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        Finally
            'eseguo sempre il controllo sullo stato della connessione
            CheckConnection(SQLConnection)
        End Try

    End Function

    ''' <summary>
    ''' Picking a deposito moves focus to the barcode box, ready to scan, without clearing anything.
    ''' </summary>
    Private Sub _cmbDeposito_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbDeposito.SelectedValueChanged
        Clear(Me._txtCodiceABarre, False)
    End Sub

    ''' <summary>
    ''' Opens the on-screen keyboard on the control given by OttieniControllo, then replays an Enter
    ''' on that control so typed text runs the same search as physical keys: KeyPress for the
    ''' barcode box, KeyUp for the two suggestion boxes. OttieniControllo runs while the keyboard is
    ''' being built and sets _controlSelected if it was Nothing, so the Select below always has a
    ''' name.
    ''' </summary>
    Private Sub _bnTastiera_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnTastiera.Click
        Try
            Dim _tastiera As V014_CommonKeyboard = New V014_CommonKeyboard(_chiamante, Nothing, 0D, 0D, "", "", OttieniControllo, 0)
            With _tastiera
                .ShowDialog()
                .Dispose()
            End With
            _tastiera = Nothing

            Select Case _controlSelected.Name
                Case "_txtCodArtFornitore"
                    _txtCodArtFornitore_KeyUp(_txtCodArtFornitore, New System.Windows.Forms.KeyEventArgs(Keys.Enter))
                Case "_txtCodiceABarre"
                    _txtCodiceABarre_KeyPress(_txtCodiceABarre, New System.Windows.Forms.KeyPressEventArgs(Chr(Keys.Enter)))
                Case "_txtDenominazioneArticolo"
                    _txtDenominazioneArticolo_KeyUp(_txtDenominazioneArticolo, New System.Windows.Forms.KeyEventArgs(Keys.Enter))

            End Select

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Falls back to the barcode box when no search box has had focus yet, and records that choice
    ''' in _controlSelected.
    ''' </summary>
    Private Function OttieniControllo() As Control
        If Not IsNothing(_controlSelected) Then
            Select Case _controlSelected.Name
                Case "_txtCodArtFornitore"
                    Return _txtCodArtFornitore
                Case "_txtCodiceABarre"
                    Return _txtCodiceABarre
                Case "_txtDenominazioneArticolo"
                    Return _txtDenominazioneArticolo
            End Select
        End If

        _controlSelected = _txtCodiceABarre
        Return _txtCodiceABarre
    End Function

    ''' <summary>
    ''' Does nothing when the grid table is empty. The worker starts before ShowProgressBar, whose
    ''' modal form closes only from the tick handler once the worker has ended, so the code after it
    ''' runs with Spedisci finished. _perrCode then carries failures from both the worker and the
    ''' progress setup. The reload afterwards drops committed groups from the grid and keeps failed
    ''' ones.
    ''' </summary>
    Private Sub _bnRegistra_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnRegistra.Click
        _perrCode = 0
        Try
            If _ds.Tables.Contains("ORDINIINTERNIBUFFER") Then
                If _ds.Tables("ORDINIINTERNIBUFFER").Rows.Count > 0 Then
                    _tInserisce = New Thread(AddressOf Spedisci)
                    _tInserisce.Start()
                    ShowProgressBar(_perrCode)
                    If _perrCode <> 0 Then
                        VisualizzazioneMessaggi.MSG_ERR(_errorCaption, True)
                    End If
                    _perrCode = 0

                    FillGrid(_perrCode)
                    If _perrCode <> 0 Then
                        VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
                        Return
                    End If
                    Dim currentControl As Object = _cmbAzienda
                    Clear(currentControl, True)
                End If
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#Region "Third Module Ordini Automatici (Interni_Esterni)"

    ''' <summary>
    ''' Runs on _tInserisce. It reads the azienda/deposito groups to send for this workstation and,
    ''' for each one, opens _connWrite and runs every step in one transaction; the steps add 3 plus
    ''' one per item to _iCurrent, matching CalculateMaxCount. A committed group stores its order
    ''' code in _arrCodOrdine; a rolled-back group adds a line to _errorCaption and sets _perrCode.
    ''' An exception outside the steps ends the loop and marks the run as failed.
    ''' </summary>
    Public Sub Spedisci()
        Dim _cmdRead As SqlCommand = Nothing
        Dim _cmdWrite As SqlCommand = Nothing
        Dim _connRead, _connWrite As SqlConnection
        Dim _rows() As DataRow
        Dim _row1 As DataRow
        Dim _i As Long

        _iCurrent = 0
        _arrCodOrdine = Nothing
        _connWrite = Nothing
        _connRead = Nothing
        _i = 0
        _rows = Nothing
        _errorCaption = ""
        Try

            OpenReadConnection(_connRead)
            _cmdRead = _connRead.CreateCommand()
            With _cmdRead
                .CommandText = "SP_SELECT_ORDINIINTERNIBUFFER_FOR_SEND"
                .CommandType = CommandType.StoredProcedure

                AddParameter(_cmdRead, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            End With

            ' These locals shadow the _da and _ds fields, so the grid's table must be reached as
            ' Me._ds below.
            Dim _da As SqlDataAdapter = New SqlDataAdapter(_cmdRead)
            Dim _ds As DataSet = New DataSet
            
            _da.Fill(_ds, "ORDS")
            For Each _row As DataRow In _ds.Tables("ORDS").Rows
                With _row
                    ' Open throws on an open connection, so each pass relies on CheckConnection at
                    ' the end of the previous pass having left _connWrite closed.
                    OpenWriteConnection(_connWrite)

                    Dim cTrans As SqlTransaction = _connWrite.BeginTransaction(IsolationLevel.ReadUncommitted)
                    _cmdWrite = _connWrite.CreateCommand()

                    ' Takes this group's rows from the grid's table, not from the database; single
                    ' quotes are doubled for the filter syntax, so a deposito named Sud'Est is
                    ' matched as 'Sud''Est'. Rows buffered after the last FillGrid are not in this
                    ' table.
                    _rows = Me._ds.Tables("ORDINIINTERNIBUFFER").Select("AZIENDA='" & .Item("AZIENDA").ToString.Replace("'", "''") & "' AND DEPOSITO='" & .Item("DEPOSITO").ToString.Replace("'", "''") & "'")

                    CreateTextForProgressBar(.Item("AZIENDA").ToString, .Item("DEPOSITO").ToString)
                    Dim _errOrdine As Int16 = 0
                    ' The header goes first because it sets _denFornitore, _numOrdine and
                    ' _codOrdine, which the items and the send step read.
                    InsertHeaderOrdine(_connWrite, _cmdWrite, cTrans, .Item("AZIENDA").ToString, .Item("DEPOSITO").ToString, _errOrdine)
                    IncrementIndexProgressBar()

                    For Each _row1 In _rows
                        ' QTA and CONFEZIONE must parse as Double and Boolean; otherwise the
                        ' exception leaves the loop through the outer Catch.
                        InsertVociInOrdineCliente(_connWrite, _cmdWrite, cTrans, _row1.Item("CODARTICOLO").ToString, Double.Parse(_row1.Item("QTA").ToString), Boolean.Parse(_row1.Item("CONFEZIONE").ToString), _errOrdine)
                        IncrementIndexProgressBar()
                    Next

                    SpostaOrdineInRicezione(_connWrite, _cmdWrite, cTrans, _errOrdine)
                    IncrementIndexProgressBar()

                    ResetOrdineByAziendaDeposito(_connWrite, _cmdWrite, cTrans, .Item("AZIENDA").ToString, .Item("DEPOSITO").ToString, _errOrdine)
                    IncrementIndexProgressBar()

                    ' The steps above keep running after a failure and only set _errOrdine. This
                    ' single check commits or rolls back the header, items, send, counters and
                    ' buffer removal together.
                    If _errOrdine <> 0 Then
                        _perrCode = -1
                        SetErrorCaption(.Item("AZIENDA").ToString, .Item("DEPOSITO").ToString)
                        cTrans.Rollback()
                    Else
                        ' Indexed by _i, the group's position, not by a count of successes, so
                        ' slot k always belongs to group k.
                        RedimArrayOrders(_i)
                        cTrans.Commit()
                    End If
                    CheckConnection(_connWrite)

                    ' _i advances for failed groups as well, leaving their slots Nothing.
                    _i = _i + 1
                End With
            Next

        Catch ex As Exception
            'Effettuo il tracciamento dell'errore
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            ' SQL Server rolls back a transaction still pending on a connection that is closed, so
            ' the group being written is not left half done.
            If Not IsNothing(_connWrite) AndAlso _connWrite.State = ConnectionState.Open Then
                _connWrite.Close()
            End If
            _perrCode = -1

        Finally
            'eseguo sempre il controllo sullo stato della connessione
            CheckConnection(_connRead)
        End Try
    End Sub

    ''' <summary>
    ''' ReDim Preserve to index + 1 keeps earlier codes and adds one spare slot after index.
    ''' Example: groups 0 and 2 commit and group 1 fails; the array ends with four slots holding
    ''' code, Nothing, code, Nothing, and SendOrdini skips the Nothing ones.
    ''' </summary>
    Private Sub RedimArrayOrders(ByVal index As Integer)
        ReDim Preserve _arrCodOrdine(index + 1)
        _arrCodOrdine(index) = _codOrdine
    End Sub

    ''' <summary>
    ''' Starts the message with a heading line at the first failure, then adds one line per failed
    ''' group with the current _denFornitore, which InsertHeaderOrdine builds from azienda and
    ''' deposito; the two arguments are not read.
    ''' </summary>
    Private Sub SetErrorCaption(ByVal azienda As String, ByVal deposito As String)
        If _errorCaption.Equals("") Then
            _errorCaption = _DG("00190514") & vbCrLf
        End If
        _errorCaption = _errorCaption & _denFornitore & vbCrLf
    End Sub

    ''' <summary>
    ''' Called from the worker thread; the tick handler reads _iCurrent to move the bar.
    ''' </summary>
    Private Sub IncrementIndexProgressBar()
        _iCurrent = _iCurrent + 1
    End Sub

    ''' <summary>
    ''' Text the tick handler copies to the progress form while this group is being written.
    ''' </summary>
    Private Sub CreateTextForProgressBar(ByVal azienda As String, ByVal deposito As String)
        _headerOrdine = _DG("00190515") & azienda & " " & deposito & "..."     '"Creazione Ordini per Deposito "
    End Sub

    ''' <summary>
    ''' Removes this group's rows from the buffer inside the group's transaction, so a rollback
    ''' keeps them in the buffer and the reload after registering still shows them.
    ''' </summary>
    Private Sub ResetOrdineByAziendaDeposito(ByVal cConn As SqlConnection, ByVal cmd As SqlCommand, ByVal trans As SqlTransaction, ByVal azienda As String, ByVal deposito As String, ByRef errCode As Int16)
        Try
            With cmd
                .Parameters.Clear()
                .CommandText = "SP_ERASE_ORDINEINTERNO_BYAZIENDA_DEPOSITO"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans

                AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                AddParameter(cmd, "@azienda", ParameterDirection.Input, azienda, SqlDbType.NVarChar, 100)
                AddParameter(cmd, "@deposito", ParameterDirection.Input, deposito, SqlDbType.NVarChar, 100)

                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            'Effettuo il tracciamento dell'errore
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Writes the order header, then bumps the header counter on the same command and transaction.
    ''' The order number is the supplier's previous number plus one, and the supplier name is
    ''' azienda and deposito joined. _codOrdine is set only when both steps succeed; any failure
    ''' sets errCode -1, and Spedisci rolls the group back.
    ''' </summary>
    Private Sub InsertHeaderOrdine(ByVal cConn As SqlConnection, ByVal cmd As SqlCommand, ByVal trans As SqlTransaction, ByVal azienda As String, ByVal deposito As String, ByRef errCode As Int16)
        Dim _rtnValue As SqlParameter

        Try

            With cmd
                .Parameters.Clear()
                .CommandText = "SP_INSERT_ORDINI"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans

                _iCount = GetProgIdForCode(cConn, trans)
                _denFornitore = GetDenominazioneFornitore(azienda, deposito)
                _numOrdine = FindNumeroOrdinePrecedente(_denFornitore) + 1
                _denPagamento = FindTipoPagamentoByFornitore(_denFornitore)

                AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.Char)
                AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cmd, "@progid", ParameterDirection.Input, _iCount, SqlDbType.Int)
                AddParameter(cmd, "@numeroOrdine", ParameterDirection.Input, _numOrdine, SqlDbType.Int)
                AddParameter(cmd, "@numerofattura", ParameterDirection.Input, "", SqlDbType.VarChar, 50)
                AddParameter(cmd, "@datacreazione", ParameterDirection.Input, DateTime.Now, SqlDbType.DateTime)
                AddParameter(cmd, "@eliminato", ParameterDirection.Input, 0, SqlDbType.Bit, 1)
                AddParameter(cmd, "@denominazionefornitore", ParameterDirection.Input, _denFornitore, SqlDbType.NVarChar)
                AddParameter(cmd, "@denominazionepagamento", ParameterDirection.Input, _denPagamento, SqlDbType.NVarChar)
                AddParameter(cmd, "@denAziendaOrdInt", ParameterDirection.Input, azienda, SqlDbType.NVarChar, 100)
                AddParameter(cmd, "@denDepositoAzienda", ParameterDirection.Input, deposito, SqlDbType.NVarChar, 100)
                AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)

                _rtnValue = AddParameter(cmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                ' The counter step runs only if the header insert affected rows; it reuses cmd,
                ' which keeps CommandType StoredProcedure and the transaction set above.
                If .ExecuteNonQuery() > 0 Then

                    .Parameters.Clear()
                    .CommandText = "SP_INSERT_CONTATOREORDINI"

                    AddParameter(cmd, "@count", ParameterDirection.Input, _iCount, SqlDbType.Int)

                    If .ExecuteNonQuery() = 1 Then
                        ' _rtnValue was filled by the header insert; clearing the collection does
                        ' not reset the parameter object, so its Value is still the new order
                        ' code.
                        _codOrdine = _rtnValue.Value.ToString
                    Else
                        errCode = -1
                    End If
                Else
                    errCode = -1
                End If
            End With
        Catch ex As Exception
            'Effettuo il tracciamento dell'errore
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        End Try
    End Sub
 
    ''' <summary>
    ''' Example: azienda "Nord" and deposito "Centrale" give "Nord Centrale", used as the supplier
    ''' name on header, lines, send step and error caption.
    ''' </summary>
    Private Function GetDenominazioneFornitore(ByVal azienda As String, ByVal deposito As String) As String
        Return azienda + " " + deposito
    End Function

    Private Sub InsertVociInOrdineCliente(ByVal cConn As SqlConnection, ByVal cmd As SqlCommand, _
                                        ByVal trans As SqlTransaction, ByVal codArt As String, _
                                        ByVal qta As Double, ByVal fConf As Boolean, _
                                        ByRef errCode As Int16)
        Dim _rtnValue, _rtnValue1, _rtnValue2 As SqlParameter
        Dim _udmRiordino As String

        Try

            With cmd
                .Parameters.Clear()
                .CommandText = "SP_INSERT_VOCIINORDINE"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans

                _iVociInOrdineCount = GetProgIdVociInOrdineForCode(cConn, trans)
                _udmRiordino = GetUdmRiordinoArtiConf(fConf, errCode)

                AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cmd, "@progid", ParameterDirection.Input, _iVociInOrdineCount, SqlDbType.Int)
                AddParameter(cmd, "@numeroOrdine", ParameterDirection.Input, _numOrdine, SqlDbType.Int)
                AddParameter(cmd, "@denominazioneFornitore", ParameterDirection.Input, _denFornitore, SqlDbType.NVarChar)
                AddParameter(cmd, "@codArticolo", ParameterDirection.Input, codArt, SqlDbType.NChar, 16)
                AddParameter(cmd, "@udm", ParameterDirection.Input, _udmRiordino, SqlDbType.NVarChar)
                AddParameter(cmd, "@quantita", ParameterDirection.Input, qta, SqlDbType.Float)
                AddParameter(cmd, "@prezzo", ParameterDirection.Input, 0, SqlDbType.Float)
                AddParameter(cmd, "@denominazioneCliente", ParameterDirection.Input, GetClienteGenerico(), SqlDbType.VarChar)
                AddParameter(cmd, "@ricevuto", ParameterDirection.Input, 0, SqlDbType.Bit, 1)
                AddParameter(cmd, "@eliminato", ParameterDirection.Input, 0, SqlDbType.Bit, 1)
                AddParameter(cmd, "@inserimentoInRicezione", ParameterDirection.Input, 0, SqlDbType.Bit, 1)
                AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)

                _rtnValue = AddParameter(cmd, "@codiceVoce", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                _rtnValue1 = AddParameter(cmd, "@codiceVoceCliente", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                _rtnValue2 = AddParameter(cmd, "@isNewVoceInOrdine", ParameterDirection.Output, 0, SqlDbType.Bit, 1)

                If .ExecuteNonQuery() > 0 Then

                    If _rtnValue2.Value = True Then
                        .Parameters.Clear()
                        .CommandText = "SP_INSERT_CONTATOREVOCIINORDINE"

                        ' Same reuse of cmd as in the header: type and transaction stay, and only
                        ' the parameters change.
                        AddParameter(cmd, "@count", ParameterDirection.Input, _iVociInOrdineCount, SqlDbType.Int)

                        If .ExecuteNonQuery() <= 0 Then
                            errCode = -1
                        End If
                    End If
                Else
                    errCode = -1
                End If
            End With
        Catch ex As Exception
            'Effettuo il tracciamento dell'errore
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Unit for the order line: packages when the article is flagged CONFEZIONE, pieces otherwise.
    ''' </summary>
    Private Function GetUdmRiordinoArtiConf(ByVal fConf As Boolean, ByRef pErrCode As Int16) As String
        If fConf Then
            Return Libreria_Impostazioni.UDM_CONFEZIONI
        Else
            Return Libreria_Impostazioni.UDM_PEZZI
        End If
    End Function

    ''' <summary>
    ''' The XPath selects the clientefittizio attribute of the flags element in the file loaded by
    ''' the constructor.
    ''' </summary>
    Public Function GetClienteGenerico() As String
        Return Me._handFileXmlApp.GetValue("//flags/@clientefittizio")
    End Function

    ''' <summary>
    ''' Sends the order identified by _codOrdine, _numOrdine and _denFornitore. Zero rows affected
    ''' gives errCode -2 plus a message, and an exception gives -1; Spedisci only tests for
    ''' non-zero, so either one rolls the group back.
    ''' </summary>
    Private Sub SpostaOrdineInRicezione(ByVal cConn As SqlConnection, ByVal cmd As SqlCommand, _
                                    ByVal trans As SqlTransaction, ByRef errCode As Int16)
        Try
            With cmd
                .Parameters.Clear()
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_SEND_ORDINE"
                .Transaction = trans

                AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cmd, "@codiceOrdine", ParameterDirection.Input, _codOrdine, SqlDbType.NChar, 16)
                AddParameter(cmd, "@numeroOrdine", ParameterDirection.Input, _numOrdine, SqlDbType.Int)
                AddParameter(cmd, "@denominazioneFornitore", ParameterDirection.Input, _denFornitore, SqlDbType.NVarChar, 100)
                AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)

                AddParameter(cmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                If .ExecuteNonQuery() = 0 Then
                    errCode = -2
                    VisualizzazioneMessaggi.MSG_ERR(ERRORINSERTONTABLE, True)
                End If
            End With
        Catch ex As Exception
            'Effettuo il tracciamento dell'errore
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread from the tick handler after the worker has ended. It walks
    ''' _arrCodOrdine, skips Nothing slots and passes each code to _cMail.SpedisciOrdine. A failure
    ''' with a non-zero errCode starts a prompt that repeats until a send succeeds with errCode 0 or
    ''' the user declines; a failure with errCode 0 moves on without a prompt.
    ''' </summary>
    Private Sub SendOrdini()
        Dim errCode As Int16 = 0
        Cursor.Current = Cursors.WaitCursor
        Try
            Dim _codOrdine As String = ""
            Dim k As Integer

            ' Nothing when no group committed, so there is nothing to send.
            If IsNothing(_arrCodOrdine) Then
                Cursor.Current = Cursors.Default
                Exit Sub
            End If
            For k = 0 To _arrCodOrdine.Length - 1
                _codOrdine = _arrCodOrdine(k)

                If Not IsNothing(_codOrdine) Then
                    errCode = 0

                    With _cMail

                        If Not .SpedisciOrdine(_codOrdine, errCode, True) Then
                            Select Case errCode
                                Case 0
                                    Cursor.Current = Cursors.Default
                                Case Else
                                    Dim repet As Boolean = False
                                    While Not repet
                                        Cursor.Current = Cursors.Default
                                        If VisualizzazioneMessaggi.MSG_QUESTION(ERROR_ON_INVIOMAIL_FORNITORE, True) Then
                                            Cursor.Current = Cursors.WaitCursor
                                            errCode = 0
                                            If .SpedisciOrdine(_codOrdine, errCode, True) And (errCode = 0) Then
                                                Cursor.Current = Cursors.Default
                                                VisualizzazioneMessaggi.MSG_INFO(ORDINE_SPEDITO_CORRETTAMENTE, True)
                                                repet = True
                                            End If
                                        Else
                                            repet = True
                                        End If
                                    End While
                                    Cursor.Current = Cursors.Default
                            End Select
                        Else
                            Cursor.Current = Cursors.Default
                        End If
                    End With
                End If
            Next
        Catch ex As Exception
            'Effettuo il tracciamento dell'errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Creates the connection only when given Nothing, filling in the caller's ByRef variable; an
    ''' existing object is reused with its string set again before Open.
    ''' </summary>
    Private Sub OpenReadConnection(ByRef cConn As SqlConnection)
        If IsNothing(cConn) Then cConn = New SqlConnection
        cConn.ConnectionString = GestioneDB.getStringConnection
        cConn.Open()
    End Sub

    ''' <summary>
    ''' Same as OpenReadConnection; Spedisci calls it once per group on the same _connWrite
    ''' variable.
    ''' </summary>
    Private Sub OpenWriteConnection(ByRef cConn As SqlConnection)
        If IsNothing(cConn) Then cConn = New SqlConnection
        cConn.ConnectionString = GestioneDB.getStringConnection
        cConn.Open()
    End Sub

    'calcola il numero massimo di voci che possono essere inserite nell'oggetto progress bar.
    Private Sub CalculateMaxCount(ByRef errCode As Int16)
        Try
            ' Three fixed steps per group (header, send, buffer removal) plus one per item, the
            ' same increments Spedisci makes. Example: two groups with 4 and 2 rows give 3*2 + 4 +
            ' 2 = 12. The trailing slot left by FindInfoOrdineToSend holds 0 and adds nothing.
            _maxCount = _countOrdini * 3
            For i As Integer = 0 To _arrProgBar.Length - 1
                _maxCount = _maxCount + _arrProgBar(i)
            Next
        Catch ex As Exception
            'Effettuo il tracciamento dell'errore
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same group query as Spedisci and counts each group's rows in the grid's table with
    ''' the same filter, so the total matches what the worker will step through; it also sets
    ''' _countOrdini to the number of groups. ReDim Preserve to _count + 1 leaves one trailing slot
    ''' at 0.
    ''' </summary>
    Private Function FindInfoOrdineToSend(ByRef errCode As Int16) As Integer()
        Dim arrOut() As Integer = Nothing
        Dim SQLConnection As SqlConnection
        Dim myCmd As SqlCommand
        Dim _rdr As SqlDataReader
        myCmd = Nothing
        SQLConnection = Nothing
        _countOrdini = 0
        Try
            If IsNothing(SQLConnection) Then
                SQLConnection = New SqlConnection
            End If

            SQLConnection.ConnectionString = GestioneDB.getStringConnection
            SQLConnection.Open()

            myCmd = SQLConnection.CreateCommand()
            With myCmd
                .CommandText = "SP_SELECT_ORDINIINTERNIBUFFER_FOR_SEND"
                .CommandType = CommandType.StoredProcedure

                AddParameter(myCmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            End With

            _rdr = myCmd.ExecuteReader()
            Dim _count As Integer = 0
            Dim _rows() As DataRow = Nothing
            With _rdr
                While .Read()
                    ReDim Preserve arrOut(_count + 1)
                    _rows = _ds.Tables("ORDINIINTERNIBUFFER").Select("AZIENDA='" & .Item("AZIENDA").ToString.Replace("'", "''") & "' AND DEPOSITO='" & .Item("DEPOSITO").ToString.Replace("'", "''") & "'")
                    arrOut(_count) = _rows.Length
                    _count = _count + 1
                    _countOrdini = _countOrdini + 1
                End While
                _rdr.Close()
            End With
        Catch ex As Exception
            'Effettuo il tracciamento dell'errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            errCode = -1
        Finally
            CheckConnection(SQLConnection)
        End Try
        Return arrOut
    End Function

    ''' <summary>
    ''' A click on a data row loads that row into _articolo and opens the quantity dialog, as a scan
    ''' would. HitTest gives column -1 when the click misses the cells, for example on headers or
    ''' empty space, and rows past the end are ignored. The DataSource type check skips the work
    ''' when the grid is bound to anything but a DataTable.
    ''' </summary>
    Private Sub _gridArticoli_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridArticoli.MouseDown
        Try
            Dim errCode As Int16 = 0
            Dim _hti As DataGrid.HitTestInfo
            _hti = _gridArticoli.HitTest(e.X, e.Y)
            Dim rowNumber As Integer = _hti.Row

            'se clicco sull'intestazione
            If _hti.Column = -1 Then
                Exit Sub
            End If
            Dim _dT As New DataTable
            If _gridArticoli.DataSource.GetType().ToString.Equals("System.Data.DataTable") Then
                _dT = _gridArticoli.DataSource

                ' Row indexes from HitTest are used directly on the table, so the row shown at
                ' that position is the row read.
                If (rowNumber > -1) And (rowNumber < _dT.Rows.Count) Then
                    'operazioni per condizione verificatasi nella riga rowNumber
                    _articolo.Codice = _dT.Rows(rowNumber).Item("CODARTICOLO").ToString
                    _articolo.CodArtFornitore = _dT.Rows(rowNumber).Item("CODARTFORNITORE").ToString
                    _articolo.Giacenza = _dT.Rows(rowNumber).Item("GIACENZA").ToString
                    _articolo.Denominazione = _dT.Rows(rowNumber).Item("DENOMINAZIONE").ToString
                    _articolo.Confezione = Boolean.Parse(_dT.Rows(rowNumber).Item("CONFEZIONE").ToString)
                    _articolo.Azienda = _dT.Rows(rowNumber).Item("AZIENDA").ToString
                    _articolo.Deposito = _dT.Rows(rowNumber).Item("DEPOSITO").ToString

                    OpenFormUpdateQta(errCode)
                    If errCode <> 0 Then
                        VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
                    End If


                    _txtCodiceABarre.Text = ""
                    _txtCodArtFornitore.Text = ""
                    _txtDenominazioneArticolo.Text = ""
                    Clear(Me._txtCodiceABarre, False)
                Else
                    Exit Sub
                End If
            End If
            _dT.Dispose()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Requires azienda and deposito. If the buffer already has rows for that pair, the user must
    ''' agree to remove them, and declining stops with a message. Any failure in the check or the
    ''' removal stops before A114_OrdiniAutomatico opens as a modal dialog owned by this form.
    ''' </summary>
    Private Sub _bnGenera_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnGenera.Click
        Try
            ' Se ci sono articoli già presenti
            ' Svuotare la griglia
            ' cancellare tutto nella tabella degli articoli già precaricati in precedenza
            Dim errCode As Int16 = 0
            If Not Me._cmbAzienda.Text.Equals("") Then
                If Not Me._cmbDeposito.Text.Equals("") Then

                    Dim fArtsDepo As Boolean = CheckArticlesOnDeposito(errCode)
                    Select Case errCode
                        Case 0
                            If fArtsDepo Then
                                If VisualizzazioneMessaggi.MSG_QUESTION(_DG("00190516"), True) Then
                                    RemoveArticlesOnDeposito(errCode)
                                Else
                                    VisualizzazioneMessaggi.MSG_ERR(_DG("00190518"), True)
                                    Exit Sub
                                End If
                            End If

                            ' Case 0, after the check or the removal, goes on to open the
                            ' generator.
                            Select Case errCode
                                Case 0
                                   
                                Case Else
                                    VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
                                    Exit Sub
                            End Select
                        Case Else
                            VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
                            Exit Sub
                    End Select

                    Dim _ordAut As A114_OrdiniAutomatico = New A114_OrdiniAutomatico(Me, Nothing, 0D, 0D, True)
                    With _ordAut
                        .ShowDialog(Me)
                    End With

                Else
                    VisualizzazioneMessaggi.MSG_ERR(ERROR_DEPOSITO_NON_VALORIZZAT0, True)
                    Clear(Me._cmbDeposito, False)
                End If
            Else
                VisualizzazioneMessaggi.MSG_ERR(ERROR_AZIENDA_NON_VALORIZZATA, True)
                Clear(Me._cmbAzienda, False)
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Asks whether this workstation's buffer has rows for the azienda and deposito named in the
    ''' combos. The output bit is read with Boolean.Parse; a NULL output gives an empty string,
    ''' which fails the parse and becomes errCode -1.
    ''' </summary>
    Private Function CheckArticlesOnDeposito(ByRef errCode As Int16) As Boolean
        Dim SQLConnection As SqlConnection
        Dim myCmd As SqlCommand = Nothing
        Dim _rtnValue As SqlParameter
        Dim fArts As Boolean = False

        SQLConnection = Nothing
        Try
            If IsNothing(SQLConnection) Then
                SQLConnection = New SqlConnection
            End If
            SQLConnection.ConnectionString = GestioneDB.getStringConnection
            SQLConnection.Open()

            _rtnValue = Nothing
            myCmd = SQLConnection.CreateCommand()
            With myCmd
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_SELECT_IS_ARTICLES_PRESENT_IN_ORDINIINTERNIBUFFER"

                AddParameter(myCmd, "@codpostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                AddParameter(myCmd, "@denominazioneazienda", ParameterDirection.Input, Me._cmbAzienda.Text, SqlDbType.VarChar, 100)
                AddParameter(myCmd, "@denominazionedeposito", ParameterDirection.Input, Me._cmbDeposito.Text, SqlDbType.VarChar, 200)

                _rtnValue = AddParameter(myCmd, "@isPresent", ParameterDirection.Output, False, SqlDbType.Bit, 1)
                .ExecuteNonQuery()

            End With
            fArts = Boolean.Parse(_rtnValue.Value.ToString)
        Catch ex As Exception
            'Effettuo il tracciamento dell'errore
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        Finally
            CheckConnection(SQLConnection)
        End Try

        Return fArts
    End Function

    ''' <summary>
    ''' Removing zero rows counts as a failure; _bnGenera_Click calls this only after the check has
    ''' found rows.
    ''' </summary>
    Private Sub RemoveArticlesOnDeposito(ByRef errCode As Int16)
        Dim SQLConnection As SqlConnection
        Dim myCmd As SqlCommand = Nothing
        Dim _rtnValue As SqlParameter
        SQLConnection = Nothing
        Try
            If IsNothing(SQLConnection) Then
                SQLConnection = New SqlConnection
            End If
            SQLConnection.ConnectionString = GestioneDB.getStringConnection
            SQLConnection.Open()

            _rtnValue = Nothing
            myCmd = SQLConnection.CreateCommand()
            With myCmd
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_REMOVE_ARTICLES_IN_ORDINIINTERNIBUFFER"

                AddParameter(myCmd, "@codpostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                AddParameter(myCmd, "@denominazioneazienda", ParameterDirection.Input, Me._cmbAzienda.Text, SqlDbType.VarChar, 100)
                AddParameter(myCmd, "@denominazionedeposito", ParameterDirection.Input, Me._cmbDeposito.Text, SqlDbType.VarChar, 200)

                If .ExecuteNonQuery() = 0 Then
                    errCode = -1
                End If
            End With
        Catch ex As Exception
            'Effettuo il tracciamento dell'errore
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        Finally
            CheckConnection(SQLConnection)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Writes column 4, which is QTA in the style built by FormattaGriglia, at _currentRow; adding,
    ''' removing or reordering columns there moves this index.
    ''' </summary>
    Public WriteOnly Property NewQta() As Double
        Set(ByVal value As Double)
            _gridArticoli.Item(_currentRow, 4) = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the combo text, which is the azienda name, not _codazienda.
    ''' </summary>
    Public ReadOnly Property Azienda() As Object
        Get
            Return _cmbAzienda.Text
        End Get
    End Property

    ''' <summary>
    ''' Returns the deposito name as shown in the combo.
    ''' </summary>
    Public ReadOnly Property Deposito() As Object
        Get
            Return _cmbDeposito.Text
        End Get
    End Property

    ''' <summary>
    ''' Public wrapper around FillGrid that shows the general error itself, since callers get no
    ''' errCode.
    ''' </summary>
    Public Sub CallFillGrid()
        Dim errCode As Int16 = 0
        FillGrid(errCode)
        If errCode <> 0 Then
            VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
        End If
    End Sub

    ''' <summary>
    ''' Removes the row at _currentRow from the local table only; the buffer in the database is not
    ''' changed here.
    ''' </summary>
    Public Sub CallDeleteCurrentRowOnGrid()
        _ds.Tables("ORDINIINTERNIBUFFER").Rows.RemoveAt(_currentRow)
    End Sub

    Friend WithEvents _frmMyProgressBar As A119_BarraProgressivaForm
    ''' <summary>
    ''' Counts the steps before showing the bar, so MaxCount matches the worker's increments. The
    ''' form is modal with its cancel button disabled, and ShowDialog returns only when the tick
    ''' handler closes it after the worker ends.
    ''' </summary>
    Private Sub ShowProgressBar(ByRef errCode As Int16)
        Try
            _arrProgBar = FindInfoOrdineToSend(errCode)
            CalculateMaxCount(errCode)
            _frmMyProgressBar = New A119_BarraProgressivaForm(TITLE_PROGRESS_BAR)

            With _frmMyProgressBar
                .EnabledBnAnnulla = False
                .MaxCount = _maxCount
                .EnabledOnTimeTick = True
                .ShowDialog(Me)
            End With

        Catch ex As Exception
            'Effettuo il tracciamento dell'errore
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        End Try
    End Sub


    ''' <summary>
    ''' While the worker is alive, copies its step count and current text to the bar. Once it has
    ''' ended, fills the bar, turns ticks off, runs SendOrdini here on the UI thread and then closes
    ''' the form, which lets ShowDialog in ShowProgressBar return.
    ''' </summary>
    Private Sub _frmMyProgressBar_onTimeTick() Handles _frmMyProgressBar.onTimeTick
        Try
            If _tInserisce.IsAlive Then
                _frmMyProgressBar.IndexOfProgress = _iCurrent
                _frmMyProgressBar.ProgressText = _headerOrdine
            Else
                _frmMyProgressBar.IndexOfProgress = _maxCount
                ' Ticks are turned off before SendOrdini, whose retry prompts can keep this
                ' handler busy for a while.
                _frmMyProgressBar.EnabledOnTimeTick = False
                SendOrdini()

                ' The form vetoes a close while its cancel button is disabled.
                _frmMyProgressBar.EnabledBnAnnulla = True
                _frmMyProgressBar.Close()
                _frmMyProgressBar.Dispose()
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

End Class
