' Runs a form where the operator picks an order, changes the evaded quantity of its lines, adds or
' removes products, and finally issues a DDT for the order. Choosing an order in the combo stores
' its order and client codes, loads the client record and fills the grid through
' riempigrigliaOrdini. Every later change (quantity save, product insert, row delete, radio
' filter) calls riempigrigliaOrdini again to reload the grid. Grid edits and product inserts each
' run a stored procedure on their own short-lived connection. The DDT run in createddt keeps one
' connection and one transaction across the permission check, numbering, totals, document insert,
' preview and receipt insert, and commits only after the user confirms. Fields such as
' _codiceOrdine, _codDocumento and _iCount carry values from one method to the next, so the order
' of calls matters.
Option Strict Off
Option Explicit On
Imports ElriTor
Imports System.Data.SqlClient
Public Class A187_MultiAzOrdiniRicevuti

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '   DICHIARAZIONE VARIABILI, OGGETTI E PROPRIETA' LOCALI '
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm = Nothing
    Const NOMEFORM As String = "A187_MultiAzOrdiniRicevuti"
    Const MSGPREFX As String = "XXXX"

    '*************************************************             
    '   VARIABILI SPECIFICHE PER LA GESTIONE FORM    *
    '*************************************************
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing
    ''' <summary>
    ''' Set only by the Esci button. While it is False, FormClosing cancels any close the user
    ''' requests.
    ''' </summary>
    Private _chiudi As Boolean = False
    ''' <summary>
    ''' Stays True until the end of the constructor. This keeps the radio CheckedChanged events
    ''' raised during InitializeComponent from reloading the grid before any order is chosen.
    ''' </summary>
    Private _inizializzazioneIncorso As Boolean = True
    ''' <summary>
    ''' Number obtained by GetNumDocumentoNew in the current createddt run. InsertDocument and the
    ''' report both read it, and a value of 0 stops the run.
    ''' </summary>
    Private _numeroDdt As Integer = 0
    Private _dataDdt As Date
    ''' <summary>
    ''' Filled with formatted strings by FindTotalsForReports and read by StampaReportDDTEMESSO, so
    ''' the totals must be computed before the report is built.
    ''' </summary>
    Private _structTotali As ElriTor.Values.RiepilogoTotali
    Private _totaleMerce As String
    ''' <summary>
    ''' GetProgIdForCode writes this value and IncrementaContatoreDocumenti reads it. InsertDocument
    ''' calls both, in that order, so the counter receives the same progressive id that was used for
    ''' the insert.
    ''' </summary>
    Private _iCount As Integer = 0
    Private _frmViewer As ReportViewer
    ''' <summary>
    ''' Output code of the document inserted by InsertDocument. The receipt insert later passes it
    ''' to its stored procedure.
    ''' </summary>
    Private _codDocumento As String = ""
    ''' <summary>
    ''' Kept in step with the combo items: entry i holds "ordercode##clientcode" for combo item i.
    ''' It is rebuilt from scratch every time the drop-down opens.
    ''' </summary>
    Private _listaOrdini() As String = Nothing
    ''' <summary>
    ''' After a selection this holds only the right-trimmed order code. It is the key passed to
    ''' every order stored procedure in the form.
    ''' </summary>
    Private _codiceOrdine As String = ""
    ''' <summary>
    ''' Client loaded when an order is selected. It supplies both the recipient and the holder
    ''' blocks of the DDT report.
    ''' </summary>
    Private _clienteCorrente As ElriTor.Values.ClienteForDocumentistica
    Private _codCliente As String

    '*************************************************             
    '   VARIABILI SPECIFICHE PER LA GESTIONE DATA GRID
    '*************************************************
    Private _penultimaRigaModificata As DataGridViewCell = Nothing
    ''' <summary>
    ''' Value of the current cell when editing starts, captured by CellbeginEdit.
    ''' </summary>
    Private qtaPrecedente As Double = 0
    ''' <summary>
    ''' Row index of the cell being saved, taken from the current cell in CellEndEdit.
    ''' </summary>
    Private _numriga As Integer
    ''' <summary>
    ''' Set by a key released in the grid's editing text box. CellEndEdit saves only when this is
    ''' True and then clears it, so leaving a cell without typing does not reach the database.
    ''' </summary>
    Private edit As Boolean = False

    'variabili per la gestione delle ricerche tramite barcode e/o codice fornitore/descrizione

    Private _codici() As String = Nothing

    '''''''''''''
    '   COSTR   '
    '''''''''''''
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        MyBase.New()

        ' Controls are created and the grid columns are defined before anything else, so every
        ' later step and the first reload find the named columns such as IDRIGA and QTAEVASA.
        Try
            'inizializzo componenti form
            InitializeComponent()

            'formatto la griglia
            formattaGriglia()

            '--------------------------------
            'RECUPERO MDI E ASSEGNAZIONI FORM    
            '--------------------------------
            Me._chiamante = chiamante : Me._contenitoreMDI = contenitoreMDI : Me._offsetMDIX = offsetMDIX : Me._offsetMDIY = offsetMDIY

            '--------------------
            'PROP FORM E CONTROLS
            '--------------------
            With Me
                '------------
                'PROP FORM
                '------------
                .Width = 828
                ' The 828 x 625 size set here is the same design size given to the rescale helper
                ' below as its last two arguments, with 1024 x 768 as the reference screen.
                .Height = 625
                .Font = New System.Drawing.Font(.Font.FontFamily, System.Convert.ToSingle(8.25D), .Font.Style)
                .Location = New System.Drawing.Point(0, 0)
                ' Without an MDI container the form stands alone. Its offsets are zeroed here
                ' before the rescale helper adds them to the title-bar and border sizes.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0 : ._offsetMDIY = 0
                End If
            End With

            '------------------
            'RIDIMENSIONAMENTO
            '------------------
            Me._CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me, 1024, 768, ElriTor.Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + Me._offsetMDIY, ElriTor.Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + Me._offsetMDIX, ElriTor.Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, ElriTor.Libreria_Impostazioni._VG_SCALING_offsetFonts, ElriTor.Libreria_Impostazioni._VG_SCALING_antisbordo, 828, 625)

            '----------------------------------------
            'CARICO IMMAGINI (se necessario manuale)
            '----------------------------------------
            CaricaImmagini()

            '------------
            'CARICO TESTI 
            '------------
            CaricaTesti()

            '---------------------
            'AGGIUNTA PROTECTIONS
            '---------------------
            If ElriTor.Libreria_Impostazioni._VG_errMode = 144 Then
                'sezione aggiunta protections 
            End If

            '-------------------------
            'CARICAMENTO DATI INIZIALI
            '-------------------------
            Me._dgv_lista.DataSource = Nothing
            ' Cleared only now, after InitializeComponent and the grid setup, so radio changes
            ' made by the user from here on reload the grid.
            Me._inizializzazioneIncorso = False
            ' Both suggestion lists stay hidden until a search in LoadListBox returns rows.
            Me._lst_codici.Visible = False
            Me._lst_descrizione.Visible = False
            ' Clicking a header does not sort. riempigrigliaOrdini repeats this setting after each
            ' reload because it rebuilds the columns.
            For Each columnForm As DataGridViewColumn In Me._dgv_lista.Columns
                columnForm.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            ' Puts the focus on the barcode box so the operator can start scanning at once.
            Me.ActiveControl = _txt_barcode

        Catch ex As Exception
            ' Constructor errors are traced and shown, not thrown, so the form object is still
            ' created with whatever steps completed.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''''''''''''''''''
    '   PROCEDURE 
    '   LOCALI    '
    ''''''''''''''''''

    '------------------------------------------------------------------------
    ' dichiaro le procedure generiche            
    '------------------------------------------------------------------------
#Region "PROCEDURE LOCALI STANDARD"
    '''''''''''''''''''
    ' CaricaImmagini  '
    '''''''''''''''''''
    ' in: -
    '
    ' Assegna le immagini a tutti i control necessari  
    '''''''''''''''''''
    Private Sub CaricaImmagini()

        Try

            With Me
            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    '''''''''''''''''
    '   CaricaTesti '
    '''''''''''''''''
    ' in: -
    '
    ' Carica un testo in tutti i controls della form 
    '''''''''''''''''
    Private Sub CaricaTesti()
    End Sub

#End Region

    '------------------------------------------------------------------------
    ' dichiaro le procedure specifiche
    '------------------------------------------------------------------------

    ''''''''''''''''''''''''
    '   FORM EVENT LEVEL   '
    ''''''''''''''''''''''''
    Private Sub A187_MultiAzOrdiniRicevuti_FormClosing(ByVal sender As Object, ByVal e As Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The form closes only through the Esci button. Any other user close request is cancelled
        ' while _chiudi is False.
        If Not Me._chiudi AndAlso e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    '   PROCEDURE DI CHIUSURA
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, _
                              ByVal e As System.Windows.Forms.FormClosedEventArgs) _
                              Handles MyBase.FormClosed
        Try
            ' Releases the rescale helper, then asks the memory helper to clean up. A False result
            ' is turned into an exception so the ERROR_CLEAR_HM message is shown.
            _CLSrescaleForm.Dispose() : _CLSrescaleForm = Nothing
            If Not ElriTor.GestioneMemoria.Clean_GC Then Throw New Exception(ElriTor.Libreria_Impostazioni.ERROR_CLEAR_HM)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    '''''''''''''''''''''''''''''''
    ' ###   CONTROL  EVENT  ### '
    '''''''''''''''''''''''''''''''
    Private Sub _bnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEsci.Click
        ' _chiudi must be True before Close, otherwise FormClosing would cancel the request.
        ' Dispose follows the close.
        Me._chiudi = True : Me.Close() : Me.Dispose()
    End Sub

    Private Sub _bn_stampa_Evasi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_stampa_Evasi.Click
        Try

            ' The grid is reloaded only when createddt reports a commit. After a cancel or a
            ' failure it is left as it was.
            If createddt() Then
                riempigrigliaOrdini()

            End If


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Builds and issues the DDT for the selected order inside one ReadCommitted transaction and
    ''' returns True only after the commit. Every helper it calls rethrows its errors, so any
    ''' failing step ends in the single rollback in the Catch below.
    ''' </summary>
    Private Function createddt() As Boolean

        Dim conn As SqlClient.SqlConnection = Nothing
        Dim esito As Boolean = False

        Dim transazione As System.Data.SqlClient.SqlTransaction = Nothing
        Try
            conn = New SqlClient.SqlConnection()
            conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()
            transazione = conn.BeginTransaction(IsolationLevel.ReadCommitted)

            'controllo che l'ordine abbia articoli modificati
            If stampaDdtPermessa(conn, transazione) = 0 Then
                ' A result of 0 from the permission procedure means no line of the order was
                ' modified. The transaction is rolled back before any number is taken.
                transazione.Rollback()
                VisualizzazioneMessaggi.MSG_INFO("Nessun Riga dell'Ordine Modificata !", True)
                Exit Function
            End If

            ' The document date is today without a time part. It is passed as SmallDateTime to the
            ' insert and shown as DataDocumento in the report.
            _dataDdt = Now.Date
            _numeroDdt = GetNumDocumentoNew(conn, transazione)
            ' A number of 0 ends the run with False. The connection is still destroyed in Finally.
            If _numeroDdt = 0 Then

                Exit Function
            End If

            ' Totals come first because the report reads them. InsertDocument sets _codDocumento
            ' for the receipt insert. The report is shown modally while the transaction is still
            ' open, so the user previews a document that is not yet committed.
            FindTotalsForReports(conn, transazione)
            InsertDocument(conn, transazione)
            StampaReportDDTEMESSO()

            ' Answering No rolls back everything done on this transaction, including the document
            ' insert and the counter increment.
            If Not VisualizzazioneMessaggi.MSG_QUESTION("Vuoi Inserire il DDT visualizzato? ", True) Then
                transazione.Rollback() : Exit Function
            End If
            ' The notes have already been copied into the report by this point, so clearing them
            ' here only empties the box for the next document.
            _txt_note.Text = ""
            ' Needs the _codDocumento produced by InsertDocument, so it must run after that call
            ' and before the commit.
            simulazioneInsertScontriniForDdt(conn, transazione)
            transazione.Commit()
            esito = True
        Catch ex As Exception
            ' Any exception from the steps above rolls the transaction back if one was begun. The
            ' error is shown and esito stays False.
            If transazione IsNot Nothing Then transazione.Rollback()
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        Finally
            ' Runs on every path, including the early exits above.
            GestioneDB.DestroyConnection(conn)

        End Try
        Return esito
    End Function

    Private Function stampaDdtPermessa(ByRef conn As SqlConnection, ByRef transazione As SqlTransaction) As Integer
        Dim esito As Integer
        Try
            Dim arrParam(1) As SqlClient.SqlParameter
            arrParam(0) = GestioneDB.GetPar__IN("@codordine", _codiceOrdine, SqlDbType.NChar, 16)
            arrParam(1) = GestioneDB.GetPar_OUT("@esito", 0, SqlDbType.Int)
            ElriTor.GestioneDB.EseguiSPInTransazione(conn, transazione, "SP_MULTIAZ_STAMPA_DDT_PERMESSA", arrParam)
            esito = CType(arrParam(1).Value, Integer)
        Catch ex As Exception
            Throw ex
        End Try
        Return esito
    End Function
    ''' <summary>
    ''' Reads the next DDT number for the current company from an output parameter, inside the
    ''' caller's transaction. It returns 0 if the output is 0.
    ''' </summary>
    Private Function GetNumDocumentoNew(ByRef conn As SqlClient.SqlConnection, ByRef transazione As SqlClient.SqlTransaction) As Integer
        Dim nextId As Integer = 0
        Try
            Dim arrParam(1) As SqlClient.SqlParameter
            arrParam(0) = GestioneDB.GetPar__IN("@codAzienda", AppParameters.Azienda, System.Data.SqlDbType.NChar, 16)
            arrParam(1) = GestioneDB.GetPar_OUT("@nextId", 0, SqlDbType.Int)
            GestioneDB.EseguiSPInTransazione(conn, transazione, "SP_SELECT_NEXT_ID_FOR_DDT", arrParam)
            nextId = CType(arrParam(1).Value, Integer)

        Catch ex As Exception
            Throw ex
        End Try
        Return nextId
    End Function

    ''' <summary>
    ''' Asks the stored procedure for the taxable amount and VAT of each rate group plus the goods
    ''' total for the order. It then stores them as strings with a fixed number of decimals for the
    ''' report.
    ''' </summary>
    Private Sub FindTotalsForReports(ByRef conn As SqlClient.SqlConnection, ByRef transazione As SqlClient.SqlTransaction)
        Dim decimali As Integer
        Try
            Dim arrParam(12) As SqlClient.SqlParameter
            arrParam(0) = GestioneDB.GetPar__IN("@codordine", _codiceOrdine, System.Data.SqlDbType.NChar, 16)
            arrParam(1) = GestioneDB.GetPar__IN("@codOperatore", _VG_UTENTE_codice, System.Data.SqlDbType.NChar, 10)
            arrParam(2) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, System.Data.SqlDbType.NChar, 10)

            ' Four decimals when price precision is active, otherwise two. The same choice drives
            ' the format string below, so the procedure rounding and the displayed digits agree.
            decimali = CType(IIf(_VG_PRECISIONEPREZZI_Attivo, 4, 2), Integer)
            arrParam(3) = GestioneDB.GetPar__IN("@decimali", decimali, System.Data.SqlDbType.TinyInt)
            arrParam(4) = GestioneDB.GetParDecimal_OUT("@imponibileEsente")
            arrParam(5) = GestioneDB.GetParDecimal_OUT("@ivaEsente")
            arrParam(6) = GestioneDB.GetParDecimal_OUT("@imponibileDieci")
            arrParam(7) = GestioneDB.GetParDecimal_OUT("@ivaDieci")
            arrParam(8) = GestioneDB.GetParDecimal_OUT("@imponibileVenti")
            arrParam(9) = GestioneDB.GetParDecimal_OUT("@ivaVenti")
            arrParam(10) = GestioneDB.GetParDecimal_OUT("@imponibileQuattro")
            arrParam(11) = GestioneDB.GetParDecimal_OUT("@ivaQuattro")
            arrParam(12) = GestioneDB.GetParDecimal_OUT("@totaleMerce")

            GestioneDB.EseguiSPInTransazione(conn, transazione, "SP_MULTIAZ_CALCOLO_TOTALI_BY_ORDINE_RICEVUTO", arrParam)

            ' For example, an output of 12.5 becomes "12.50", or "12.5000" with price precision
            ' on.
            Dim formatStringDecimals As String = CType(IIf(_VG_PRECISIONEPREZZI_Attivo, "0.0000", "0.00"), String)
            ' Output slots map by name: 4 and 5 exempt, 6 and 7 Dieci, 8 and 9 Venti, 10 and 11
            ' Quattro, 12 the goods total. The assignments below are not in slot order, so match
            ' them by index.
            _structTotali.ImpEsente = Format(arrParam(4).Value, formatStringDecimals)
            _structTotali.IvaEsente = Format(arrParam(5).Value, formatStringDecimals)
            _structTotali.ImpDieci = Format(arrParam(6).Value, formatStringDecimals)
            _structTotali.IvaDieci = Format(arrParam(7).Value, formatStringDecimals)
            _structTotali.ImpQuattro = Format(arrParam(10).Value, formatStringDecimals)
            _structTotali.IvaQuattro = Format(arrParam(11).Value, formatStringDecimals)
            _structTotali.ImpVenti = Format(arrParam(8).Value, formatStringDecimals)
            _structTotali.IvaVenti = Format(arrParam(9).Value, formatStringDecimals)
            _totaleMerce = Format(arrParam(12).Value, formatStringDecimals)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Private Sub InsertDocument(ByRef conn As SqlConnection, ByRef transazione As SqlTransaction)
        Try
            Dim arrParam(12) As SqlClient.SqlParameter

            ' Root and company keys are upper-cased and sent as three-character NChar values.
            arrParam(0) = GestioneDB.GetPar__IN("@key", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            arrParam(1) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            arrParam(2) = GestioneDB.GetPar__IN("@progid", GetProgIdForCode(conn, transazione), SqlDbType.Int)
            arrParam(3) = GestioneDB.GetPar__IN("@codAzienda", AppParameters.Azienda, SqlDbType.NChar, 16)
            arrParam(4) = GestioneDB.GetPar__IN("@codVettore", "codvettore", SqlDbType.NChar, 16)
            arrParam(5) = GestioneDB.GetPar__IN("@iban", "iban", SqlDbType.VarChar, 50)
            arrParam(6) = GestioneDB.GetPar__IN("@numero", _numeroDdt, SqlDbType.Int)
            arrParam(7) = GestioneDB.GetPar__IN("@data", _dataDdt, SqlDbType.SmallDateTime)
            arrParam(8) = GestioneDB.GetPar__IN("@codOperatore", _VG_UTENTE_codice, SqlDbType.NChar, 16)
            arrParam(9) = GestioneDB.GetPar__IN("@eliminato", False, SqlDbType.Bit, 1)
            arrParam(10) = GestioneDB.GetPar__IN("@riferimentoscontrino", "", SqlDbType.NVarChar, 50)
            arrParam(11) = GestioneDB.GetPar__IN("@note", "", SqlDbType.VarChar, 255)
            arrParam(12) = GestioneDB.GetPar_OUT("@code", "", SqlDbType.NChar, 16)
            GestioneDB.EseguiSPInTransazione(conn, transazione, "SP_INSERT_DDT_EMESSI", arrParam)
            IncrementaContatoreDocumenti(conn, transazione)
            ' The @code output is read only after the procedure has run. The receipt insert later
            ' passes it on.
            _codDocumento = CType(arrParam(12).Value, String)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Reads the progressive id for the next document from an output parameter. It stores the id in
    ''' _iCount as a side effect and also returns it.
    ''' </summary>
    Private Function GetProgIdForCode(ByRef conn As SqlClient.SqlConnection, ByRef transazione As SqlClient.SqlTransaction) As String
        Try

            Dim arrParam(0) As SqlClient.SqlParameter
            arrParam(0) = GestioneDB.GetPar_OUT("@progid", 0, SqlDbType.Int)
            GestioneDB.EseguiSPInTransazione(conn, transazione, "SP_SELECT_PROGID_DDT_EMESSI", arrParam)
            _iCount = CType(arrParam(0).Value, Integer)

        Catch ex As Exception
            Throw ex
        End Try
        Return _iCount
    End Function

    ''' <summary>
    ''' Passes the _iCount set by GetProgIdForCode to the counter procedure, in the same transaction
    ''' as the insert.
    ''' </summary>
    Private Sub IncrementaContatoreDocumenti(ByRef conn As SqlClient.SqlConnection, ByRef transazione As SqlClient.SqlTransaction)
        Try
            Dim arrParam(0) As SqlClient.SqlParameter
            arrParam(0) = GestioneDB.GetPar__IN("@count", _iCount, SqlDbType.Int)
            GestioneDB.EseguiSPInTransazione(conn, transazione, "SP_INSERT_CONTATOREDDT_EMESSI", arrParam)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Fills the report data from company parameters, the loaded client, the DDT number and date,
    ''' the text boxes and the formatted totals, then shows the viewer. Fields the form does not
    ''' manage are sent as empty strings or zeros.
    ''' </summary>
    Private Sub StampaReportDDTEMESSO()

        Try
            Dim nstampe As Short = 0
            _frmViewer = New ReportViewer(ElriTor.Values.Report.DDTEMESSI, ElriTor.Values.Applicativo.Retail)
            Dim datiDocumento As ElriTor.Values.DatiReportDDT_EMESSI
            datiDocumento.AziendaR1 = ElriTor.AppParameters.Proprietario
            datiDocumento.AziendaR2 = ElriTor.AppParameters.ProprietarioIndirizzo
            ' For example, CAP, city and province give "CAP City(PR)", with the province in
            ' brackets directly after the city.
            datiDocumento.AziendaR3 = ElriTor.AppParameters.ProprietarioCAP & " " & ElriTor.AppParameters.ProprietarioCitta & "(" & ElriTor.AppParameters.ProprietarioProvincia & ")"
            Dim stringacodici As String = ""
            ' Each tax code is added only when it is not empty. With both present the line reads
            ' "P.Iva<number> C.Fisc<code> ", and with neither it is empty.
            If ElriTor.AppParameters.ProprietarioPIVA <> "" Then
                stringacodici = "P.Iva" & ElriTor.AppParameters.ProprietarioPIVA & " "
            End If
            If ElriTor.AppParameters.ProprietarioCFIS <> "" Then
                stringacodici = stringacodici & "C.Fisc" & ElriTor.AppParameters.ProprietarioCFIS & " "
            End If
            datiDocumento.AziendaR4 = stringacodici
            ' The same client fills both the recipient and the holder blocks.
            datiDocumento.DestinatarioR1 = _clienteCorrente.denominazione
            datiDocumento.DestinatarioR2 = _clienteCorrente.via
            datiDocumento.DestinatarioR3 = _clienteCorrente.Cap & " " & _clienteCorrente.nomecomune
            datiDocumento.DestinatarioR4 = _clienteCorrente.nomebreve
            datiDocumento.IntestatarioR1 = _clienteCorrente.denominazione
            datiDocumento.IntestatarioR2 = _clienteCorrente.via
            datiDocumento.IntestatarioR3 = _clienteCorrente.Cap & " " & _clienteCorrente.nomecomune
            datiDocumento.IntestatarioR4 = _clienteCorrente.nomebreve
            datiDocumento.CodiceCliente = _clienteCorrente.codice
            datiDocumento.PartitaIva = _clienteCorrente.piva
            datiDocumento.CodiceFiscale = _clienteCorrente.codfisc
            datiDocumento.Agente = _VG_UTENTE_nome
            datiDocumento.TipoDocumento = "DDT"
            datiDocumento.NumeroDocumento = _numeroDdt
            datiDocumento.DataDocumento = _dataDdt
            datiDocumento.Destinazione = _txt_destinazione.Text.Trim()
            datiDocumento.Note = _txt_note.Text.Trim()
            datiDocumento.DescrizionePagamento = ""
            datiDocumento.BancaAppoggio = ""
            datiDocumento.Deposito = ""
            datiDocumento.TotaleMerce = _totaleMerce
            datiDocumento.ScontoSuCliente = 0
            datiDocumento.ScontoSuTotale = 0
            datiDocumento.TotaleNettoMerce = 0
            datiDocumento.Trasporto = ""
            datiDocumento.Imballo = ""
            datiDocumento.SpeseBancarie = ""
            datiDocumento.NumeroSpedizione = ""
            ' VAT rows: R1 holds the exempt totals with rate "0,00", R2 the Quattro totals with
            ' "4,00", R3 the Dieci totals with "10,00", and R4 the Venti totals with "21,00". R5
            ' is left empty.
            datiDocumento.DescrizioneIvaR1 = _DG(MSGPREFX & "0543")
            datiDocumento.DescrizioneIvaR2 = _DG(MSGPREFX & "0515")
            datiDocumento.DescrizioneIvaR3 = _DG(MSGPREFX & "0516")
            datiDocumento.DescrizioneIvaR4 = _DG(MSGPREFX & "0517")
            datiDocumento.DescrizioneIvaR5 = ""
            datiDocumento.ImponibileIvaR1 = _structTotali.ImpEsente
            datiDocumento.ImponibileIvaR2 = _structTotali.ImpQuattro
            datiDocumento.ImponibileIvaR3 = _structTotali.ImpDieci
            datiDocumento.ImponibileIvaR4 = _structTotali.ImpVenti
            datiDocumento.ImponibileIvaR5 = ""
            datiDocumento.AliquotaIvaR1 = "0,00"
            datiDocumento.AliquotaIvaR2 = "4,00"
            datiDocumento.AliquotaIvaR3 = "10,00"
            datiDocumento.AliquotaIvaR4 = "21,00"
            datiDocumento.AliquotaIvaR5 = ""
            datiDocumento.ImportoIvaR1 = _structTotali.IvaEsente
            datiDocumento.ImportoIvaR2 = _structTotali.IvaQuattro
            datiDocumento.ImportoIvaR3 = _structTotali.IvaDieci
            datiDocumento.ImportoIvaR4 = _structTotali.IvaVenti
            datiDocumento.ImportoIvaR5 = ""
            datiDocumento.TotaleImponibile = 0
            datiDocumento.TotaleIva = 0
            datiDocumento.SpeseArticolo15 = ""
            datiDocumento.SpeseBolli = ""
            datiDocumento.TotaleDocumento = 0
            datiDocumento.AbbuonoAnticipo = ""
            datiDocumento.TotaleDaPagare = 0
            datiDocumento.ScadenzeEffetti = ""
            datiDocumento.Vettori = ""
            datiDocumento.DataRitiroMerce = ""
            datiDocumento.OraRitiro = ""
            datiDocumento.Porto = ""
            datiDocumento.AspettoEsterioreDeiBeni = ""
            datiDocumento.DataInizioTrasporto = ""
            datiDocumento.OraInizio = ""
            datiDocumento.TrasportoACura = ""
            datiDocumento.CausaleDelTrasporto = ""
            datiDocumento.NumeroColli = ""
            datiDocumento.Peso = ""
            datiDocumento.contoAttivo = 0
            datiDocumento.codicePostazione = AppParameters.Postazione
            datiDocumento.codiceOperatore = _codiceOrdine
            _frmViewer.DatiDDTEmesso = datiDocumento
            ' ShowDialog blocks until the viewer is closed, so the confirmation question in
            ' createddt appears only after the user has seen the document.
            _frmViewer.ShowDialog(Me)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Inserts the receipt linked to the new DDT through a stored procedure on the caller's
    ''' connection and transaction, so it commits or rolls back together with the document.
    ''' </summary>
    Private Sub simulazioneInsertScontriniForDdt(pConn As SqlClient.SqlConnection, ByRef artTransaction As SqlClient.SqlTransaction)


        Dim mScontrino As A012_Scontrino = Nothing


        Try
            Dim nuovoCodiceScontrino As String
            mScontrino = New A012_Scontrino()  ' Creo un nuovo oggetto scontrino
            nuovoCodiceScontrino = mScontrino.AUTOINCID_Scontrini() ' Recupero un nuovo codice progressivo
            ' An empty receipt code raises a plain exception. createddt's handler then rolls back
            ' the whole DDT.
            If nuovoCodiceScontrino = "" Then
                Throw New Exception()
            End If

            Dim arrParam(7) As SqlClient.SqlParameter


            arrParam(0) = GestioneDB.GetPar__IN("@codordine", _codiceOrdine, System.Data.SqlDbType.NChar, 16)
            arrParam(1) = GestioneDB.GetPar__IN("@nuovoCodiceScontrino", nuovoCodiceScontrino, System.Data.SqlDbType.NChar, 16)
            arrParam(2) = GestioneDB.GetPar__IN("@key", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            arrParam(3) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            arrParam(4) = GestioneDB.GetPar__IN("@codOperatore", _VG_UTENTE_codice, System.Data.SqlDbType.NChar, 16)
            arrParam(5) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, System.Data.SqlDbType.NChar, 10)
            arrParam(6) = GestioneDB.GetPar__IN("@codDocumento", _codDocumento, System.Data.SqlDbType.NChar, 16)
            ' The client code comes from the selected combo entry, not from _clienteCorrente.
            arrParam(7) = GestioneDB.GetPar__IN("@codCliente", _codCliente, System.Data.SqlDbType.NChar, 16)


            GestioneDB.EseguiSPInTransazione(pConn, artTransaction, "SP_MULTIAZ_NEWCHIUSURASCONTRINO_INSERT_SCONTRINO_FOR_DDT", arrParam)


        Catch ex As Exception


            Throw ex
        Finally

            ' Only drops this method's reference to the receipt object.
            mScontrino = Nothing

        End Try
    End Sub

    ''' <summary>
    ''' All three radio buttons share this handler. When the choice moves from one button to
    ''' another, both raise CheckedChanged, so the grid is reloaded twice with the same final
    ''' filter.
    ''' </summary>
    Private Sub _rb_righe_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rb_parzialirighe.CheckedChanged, _rb_completateRighe.CheckedChanged, _rb_tutterighe.CheckedChanged
        Try
            If Not _inizializzazioneIncorso Then
                riempigrigliaOrdini()
            End If


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds both the combo and _listaOrdini from scratch every time the list opens, so their
    ''' indexes stay matched and always reflect the current orders.
    ''' </summary>
    Private Sub _cmb_ListaOrdini_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmb_ListaOrdini.DropDown

        Dim conn As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim reader As SqlClient.SqlDataReader = Nothing
        Me._listaOrdini = Nothing
        Me._cmb_ListaOrdini.Items.Clear()
        Try
            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()
            Dim artTransaction As SqlClient.SqlTransaction = Nothing
            ' The procedure takes no parameters. Columns 0 and 5 hold the codes kept for
            ' selection, and columns 1 to 4 are only displayed.
            GestioneDB.FillReaderBySPInTransazione(conn, artTransaction, "SP_MULTIAZ_CHECK_ORDINI_FOR_PERIFERICO", Nothing, reader)

            While reader.Read()
                aggiungiElementoMatriceStringhe(Me._listaOrdini)
                ' For example, order "ORD1" with client "C9" is stored as "ORD1##C9". The
                ' order-change handler splits it on "##".
                Me._listaOrdini(UBound(Me._listaOrdini)) = reader(0) & "##" & reader(5)
                ' Joins columns 1 to 4 with "     ||     " as separators. Column 1 is trimmed and
                ' the others are shown as they are.
                Me._cmb_ListaOrdini.Items.Add(Trim(reader(1)) & "     ||     " & reader(2) & "     ||     " & reader(3) & "     ||     " & reader(4))
            End While

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try


    End Sub

    ''' <summary>
    ''' Splits the stored entry into order and client codes, loads the client, and reloads the grid.
    ''' A client lookup error stops it before the grid is loaded.
    ''' </summary>
    Private Sub _cmb_ListaOrdini_selected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmb_ListaOrdini.SelectedIndexChanged
        Try
            ' Both codes are cleared first, so a failed selection cannot leave the previous
            ' order's codes in place.
            _codiceOrdine = "" : _codCliente = ""
            If Me._cmb_ListaOrdini.SelectedIndex > -1 Then
                Me._codiceOrdine = Me._listaOrdini(Me._cmb_ListaOrdini.SelectedIndex)
            End If
            ' For example, "ORD1    ##C9      " gives "ORD1" and "C9" after the RTrim calls below.
            Dim pairCodOrdineCodCliente() As String = Split(Me._codiceOrdine, "##", , vbBinaryCompare)

            For Each item As String In pairCodOrdineCodCliente

                _codiceOrdine = RTrim(pairCodOrdineCodCliente(0))
                _codCliente = RTrim(pairCodOrdineCodCliente(1))

            Next
            ' Only the exception handlers of the client and town lookups set this to -1. A client
            ' that is simply not found leaves it at 0.
            Dim classeErrCode As Short = 0

            'RECUPERO IL CLIENTE 
            _clienteCorrente = GetClienteByCodeForDocumentistica(_codCliente, classeErrCode)

            Select Case classeErrCode
                Case Is = -1    '   SI E' VERIFICATO UN ERRORE 
                    ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni.ERROR_GENERAL, True)

                    Exit Sub
            End Select
            ' Runs only after both codes and the client are set, because the grid query uses
            ' _codiceOrdine.
            riempigrigliaOrdini()


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub
    ''' <summary>
    ''' Loads the order's lines for the chosen radio filter into a new DataTable and binds it. It
    ''' then rebuilds the columns and colours each row by its UPDATED value, on a connection that is
    ''' always destroyed at the end.
    ''' </summary>
    Private Sub riempigrigliaOrdini()

        Dim conn As System.Data.SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim tabellaOrdini As New DataTable("ORDINE")
        Try
            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()

            'COMPILA UN DATASET CON LE RIGHE DELL'ORDINE SELEZIONATO DALLA COMBO, PER POI RIVERSARLO NELLA DATAGRID
            Dim arrParam(1) As SqlClient.SqlParameter

            arrParam(0) = GestioneDB.GetPar__IN("@codOrdine", _codiceOrdine, System.Data.SqlDbType.NChar, 16)

            ' Filter codes sent as @tipo: 0 for all lines, 1 for partial lines, 2 for completed
            ' lines.
            If Me._rb_tutterighe.Checked = True Then
                arrParam(1) = GestioneDB.GetPar__IN("@tipo", 0, SqlDbType.Int)

            ElseIf Me._rb_parzialirighe.Checked = True Then
                arrParam(1) = GestioneDB.GetPar__IN("@tipo", 1, SqlDbType.Int)

            ElseIf Me._rb_completateRighe.Checked = True Then
                arrParam(1) = GestioneDB.GetPar__IN("@tipo", 2, SqlDbType.Int)
            End If


            Dim artTransaction As SqlClient.SqlTransaction = Nothing
            GestioneDB.FillDataTableBySPInTransazione(conn, artTransaction, "SP_MULTIAZ_SELECT_ORDINI_FOR_PERIFERICO", arrParam, tabellaOrdini)
            Me._dgv_lista.DataSource = tabellaOrdini
            Me._dgv_lista.Columns("IDRIGA").Visible = False


            ' Rebuilds the columns in formattaGriglia's fixed order, bound by DataPropertyName.
            ' CellEndEdit and findProdottoInGriglia address these columns by index, so the order
            ' must not change.
            formattaGriglia()
            For Each column As DataGridViewColumn In Me._dgv_lista.Columns
                column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            ' Rows whose UPDATED cell equals "true" are shown in gold. All others are dark gray
            ' with black text.
            For Each row As DataGridViewRow In _dgv_lista.Rows
                Dim style As New DataGridViewCellStyle
                If Me._dgv_lista("UPDATED", row.Index).Value = "true" Then
                    style.BackColor = Color.Gold
                Else
                    style.BackColor = Color.DarkGray
                    style.ForeColor = Color.Black
                End If
                _dgv_lista.Rows(row.Index).DefaultCellStyle = style

            Next
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try

    End Sub
    Private Sub _cmb_ListaOrdini_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmb_ListaOrdini.SelectedValueChanged
        Try
            ' Returns the focus to the barcode box after an order is chosen, so scanning can begin
            ' right away.
            _txt_barcode.Focus()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the client by code with a direct stored-procedure command. For each row returned it
    ''' also looks up the town on a second connection while the reader is still open. With no row,
    ''' the default client comes back with even codice unset. With several rows, the last one wins.
    ''' </summary>
    Private Function GetClienteByCodeForDocumentistica(ByVal code As String, ByRef errCode As Short) As ElriTor.Values.ClienteForDocumentistica

        Dim cliente As ElriTor.Values.ClienteForDocumentistica = New ElriTor.Values.ClienteForDocumentistica

        Dim conn As System.Data.SqlClient.SqlConnection = Nothing
        Dim cmd As System.Data.SqlClient.SqlCommand = Nothing
        Dim reader As System.Data.SqlClient.SqlDataReader

        Try

            If IsNothing(conn) Then conn = New Data.SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()
            cmd = conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_FULL_CLIENTE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
            End With

            AddParameter(cmd, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 16)

            reader = cmd.ExecuteReader

            While reader.Read
                cliente.codice = code
                cliente.denominazione = reader.Item("DENOMINAZIONE")
                cliente.cognome = reader.Item("COGNOME")
                cliente.nome = reader.Item("NOME")
                cliente.nomebreve = reader.Item("NOMEBREVE")
                cliente.codfisc = reader.Item("CODICEFISCALE")
                cliente.mail = reader.Item("INDIRIZZOMAIL")
                ' The town lookup shares errCode, so a town error also marks the client lookup as
                ' failed.
                Dim oComune As ElriTor.Values.Comune = GetFullComuneByCode(CType(reader.Item("CODICECOMUNE"), String), errCode)
                cliente.nomecomune = oComune.Descrizione
                cliente.Provincia = oComune.Provincia
                cliente.Cap = oComune.CAP
                cliente.piva = reader.Item("PIVA")
                cliente.TipologiaPagamento = ""
                cliente.via = reader.Item("VIA")
                cliente.frazione = reader.Item("FRAZIONE")
                cliente.Sconto = reader.Item("SCONTO")
                cliente.Maggiorazione = reader.Item("MAGGIORAZIONE")
                cliente.AliqSconto = reader.Item("ALIQSCONTO")
                cliente.AliqMaggiorazione = reader.Item("ALIQMAGGIORAZIONE")
                cliente.Annotazioni = reader.Item("NOTE")
            End While
            reader.Close()

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode)

            ' Errors are only traced here, never shown. The caller sees just errCode = -1 and
            ' displays a general message.
            errCode = -1
        Finally
            CheckConnection(conn)
        End Try

        Return cliente
    End Function

    ''' <summary>
    ''' Reads a town by code into a Comune value. Fields stay at their defaults when no row is
    ''' found, and errCode becomes -1 only when an exception occurs.
    ''' </summary>
    Private Function GetFullComuneByCode(ByVal code As String, ByRef errCode As Short) As ElriTor.Values.Comune

        Dim comune As ElriTor.Values.Comune
        Dim conn As System.Data.SqlClient.SqlConnection = Nothing
        Dim cmd As System.Data.SqlClient.SqlCommand = Nothing
        Dim reader As System.Data.SqlClient.SqlDataReader

        Try

            If IsNothing(conn) Then conn = New Data.SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()
            cmd = conn.CreateCommand
            reader = Nothing
            With cmd
                .CommandText = "SP_SELECT_FULL_COMUNE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
            End With
            AddParameter(cmd, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 10)

            reader = cmd.ExecuteReader

            While reader.Read
                comune.Codice = code
                comune.Descrizione = CType(reader.Item("DESCRIZIONE"), String)
                comune.CAP = CType(reader.Item("CAP"), String)
                comune.Provincia = CType(reader.Item("PROV"), String)
                comune.Prefisso = CType(reader.Item("PREF"), String)

            End While
            reader.Close()

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode)
            errCode = -1
        Finally
            CheckConnection(conn)
        End Try

        Return comune
    End Function

    ''' <summary>
    ''' Grid columns by index: 0 IDRIGA (hidden), 1 CODICE, 2 DENOMINAZIONE, 3 CODUNITA, 4
    ''' QTARICHIESTA, 5 QTAEVASA, 6 QTADAEVADERE, 7 QTAULTEVASIONE, 8 UPDATED (hidden).
    ''' </summary>
    Private Sub formattaGriglia()
        Try
            With Me._dgv_lista
                ' Clearing first means repeated calls from each reload replace the columns instead
                ' of adding duplicates.
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.DarkGray
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False
            End With
            Dim IDriga As New DataGridViewTextBoxColumn
            With IDriga
                .Visible = False
                .HeaderText = "IDRIGA"
                .DataPropertyName = "IDRIGA"
                .Name = "IDRIGA"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With
            Dim codice As New DataGridViewTextBoxColumn
            With codice
                .HeaderText = "Codice"
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            Dim descrizione As New DataGridViewTextBoxColumn
            With descrizione
                .HeaderText = "Denominazione"
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 300
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            Dim unita As New DataGridViewTextBoxColumn
            With unita
                .HeaderText = "Unita"
                .DataPropertyName = "CODUNITA"
                .Name = "CODUNITA"
                .Width = 60
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            Dim qtaRichiesta As New DataGridViewTextBoxColumn
            With qtaRichiesta
                .HeaderText = "Richiesta"
                .DataPropertyName = "QTARICHIESTA"
                .Name = "QTARICHIESTA"
                .Width = 60
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            Dim qtamodificata As New DataGridViewTextBoxColumn
            With qtamodificata
                .HeaderText = "Evasa"
                .DataPropertyName = "QTAEVASA"
                .Name = "QTAEVASA"
                .Width = 60
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                ' QTAEVASA is the only editable column, so every edit that CellEndEdit handles is
                ' an evaded quantity.
                .ReadOnly = False
            End With

            Dim qtadaEvadere As New DataGridViewTextBoxColumn
            With qtadaEvadere
                .HeaderText = "Rimanente"
                .DataPropertyName = "QTADAEVADERE"
                .Name = "QTADAEVADERE"
                .Width = 60
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            Dim columnQtaUltimevase As New DataGridViewTextBoxColumn
            With columnQtaUltimevase
                .HeaderText = "Ultima Evasione"
                .DataPropertyName = "QTAULTEVASIONE"
                .Name = "QTAULTEVASIONE"
                .Width = 60
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            Dim modificato As New DataGridViewTextBoxColumn
            With modificato
                .Visible = False
                .HeaderText = "modificato"
                .DataPropertyName = "UPDATED"
                .Name = "UPDATED"
                .Width = 5
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            ' The order of these Add calls fixes the column indexes used elsewhere.
            With Me._dgv_lista
                .Columns.Add(IDriga)
                .Columns.Add(codice)
                .Columns.Add(descrizione)
                .Columns.Add(unita)
                .Columns.Add(qtaRichiesta)
                .Columns.Add(qtamodificata)
                .Columns.Add(qtadaEvadere)
                .Columns.Add(columnQtaUltimevase)
                .Columns.Add(modificato)
            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    '''''''''''''''''''''
    ' CALCOLO DELLE QTA'
    '''''''''''''''''''''

    Private Sub CellbeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles _dgv_lista.CellBeginEdit
        Try
            ' Stores the cell value as a Double when editing begins.
            qtaPrecedente = Me._dgv_lista.CurrentCell.Value

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Saves an edited evaded quantity. It computes the remaining quantity from the requested one,
    ''' writes both to the database, and on success marks and colours the row.
    ''' </summary>
    Private Sub CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles _dgv_lista.CellEndEdit
        Try

            'TOGLIE GESTIONE AUTOMATICA DATAGRID PER EVITARE PROBLEMI
            RemoveHandler _dgv_lista.CellEndEdit, AddressOf CellEndEdit

            ' The row comes from the current cell, which is still the one just edited.
            _numriga = Me._dgv_lista.CurrentCell.RowIndex 'recupero il numero della riga su cui ci troviamo
            Dim idriga As Long = CType(Me._dgv_lista(0, _numriga).Value, Long)
            Dim qtamodificata As Decimal = 0
            Dim qtadaEvadere As Decimal = 0

            If edit = True Then
                qtamodificata = CType(Me._dgv_lista(5, _numriga).Value, Decimal)
                ' Remaining quantity = requested (column 4) − evaded (column 5). For example, 10
                ' requested and 4 evaded gives 6, which is written to column 6 before the save.
                qtadaEvadere = Decimal.Parse(CStr(Me._dgv_lista(4, _numriga).Value)) - qtamodificata
                Me._dgv_lista(6, _numriga).Value = qtadaEvadere

                ' A result of 1 means saved. Any other result, including the 0 returned after a
                ' database error, skips the marking and colouring.
                If aggiornaQuantitaOrdine(idriga, qtamodificata, qtadaEvadere) = 1 Then

                    'impostazione del flag a boolean del campo dell'articolo modificato 
                    Me._dgv_lista(8, _numriga).Value = 1
                    ' The previously saved cell goes back to gold, the current cell turns light
                    ' green, and the whole row gets a gold default style.
                    If Not (Me._penultimaRigaModificata Is Nothing) Then
                        Me._penultimaRigaModificata.Style.BackColor = Color.Gold
                    End If
                    Me._dgv_lista.CurrentCell.Style.BackColor = Drawing.Color.LightGreen

                    Dim styleRowModiFy As New DataGridViewCellStyle
                    With styleRowModiFy
                        .BackColor = Drawing.Color.Gold
                    End With
                    Me._dgv_lista.Rows(_numriga).DefaultCellStyle = styleRowModiFy

                    ' Remembered so that the next successful save can turn it back from green to
                    ' gold.
                    Me._penultimaRigaModificata = _dgv_lista.Rows(_numriga).Cells("QTAEVASA")

                End If

                ' Cleared only when a save was attempted, so the next edit needs a new keystroke.
                edit = False
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        Finally
            AddHandler _dgv_lista.CellEndEdit, AddressOf CellEndEdit
        End Try
    End Sub

    Private Function aggiornaQuantitaOrdine(ByVal idriga As Long, qtamodificata As Decimal, qtadaEvadere As Decimal) As Integer
        Dim conn As SqlConnection = New SqlConnection
        Dim esito As Integer = 0
        Try
            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()
            Dim arrParam(3) As SqlClient.SqlParameter
            arrParam(0) = GestioneDB.GetPar__IN("@idriga", idriga, SqlDbType.BigInt)
            arrParam(1) = GestioneDB.GetParDecimal__IN("@qtamodificata", qtamodificata)
            arrParam(2) = GestioneDB.GetParDecimal__IN("@qtadaEvadere", qtadaEvadere)
            arrParam(3) = GestioneDB.GetPar_OUT("@esito", 0, SqlDbType.Int)
            Dim artTransaction As SqlClient.SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(conn, artTransaction, "SP_MULTIAZ_UPDATE_ORDINI_RICEVUTI_DA_CENTRALE", arrParam)
            esito = CType(arrParam(3).Value, Integer)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try
        Return esito
    End Function
    '''''''''''''''''''''''''''''''''''''''''''''
    ' CALCOLO DELLE QTA CON CONTROLLO DELLE VOCI'
    '''''''''''''''''''''''''''''''''''''''''''''
    Private Sub MovimentiDataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles _dgv_lista.EditingControlShowing
        ' The handler is removed before it is added, so it is attached only once even when the
        ' grid reuses the same editing TextBox for later cells.
        If TypeOf e.Control Is TextBox Then
            Dim myText As TextBox = CType(e.Control, TextBox)
            RemoveHandler myText.KeyUp, AddressOf EditingControl_KeyUP
            AddHandler myText.KeyUp, AddressOf EditingControl_KeyUP
        End If
    End Sub

    ''' <summary>
    ''' Marks that the user typed in the editing box, so CellEndEdit knows the cell value needs
    ''' saving.
    ''' </summary>
    Private Sub EditingControl_KeyUP(ByVal sender As Object, ByVal e As KeyEventArgs)
        If Not (CType(sender, Control).Name = "_txt_barcode") _
             Or Not (CType(sender, Control).Name = "_txt_descrizione") _
             Or Not (CType(sender, Control).Name = "_txt_codice") Then
            Me.edit = True
        End If
    End Sub

    '''''''''''''''''
    '   ELIMINARE RIGHE DELLA GRIGLIA CON DOPPIO CLICK DEL MOUSE . '
    '''''''''''''''''

    Private Sub _dgv_lista_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _dgv_lista.MouseDoubleClick
        ' Asks for confirmation first, then locates the row under the mouse. A double-click
        ' outside a cell ends after the question without deleting anything.
        Try
            If VisualizzazioneMessaggi.MSG_QUESTION("Eliminare il prodotto Selezionato?", True) Then
                Dim cell As DataGridViewCell = Nothing
                Dim griglia As DataGridView.HitTestInfo = Me._dgv_lista.HitTest(e.X, e.Y)

                If griglia.Type = DataGridViewHitTestType.Cell Then
                    ' The row id is read from the hidden IDRIGA column of the clicked row.
                    cell = _dgv_lista.Rows(griglia.RowIndex).Cells("IDRIGA")
                Else
                    Exit Sub
                End If

                ' Only a result of 1 counts as deleted. After a delete the grid is reloaded to
                ' drop the row.
                If eliminarigaOrdine(cell.Value) <> 1 Then

                    VisualizzazioneMessaggi.MSG_ERR("Prodotto NON eliminato!", True)
                Else

                    riempigrigliaOrdini()

                End If
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    Private Function eliminarigaOrdine(ByVal idriga As Long) As Integer
        Dim conn As SqlConnection = New SqlConnection
        Dim esito As Integer = 0
        Try
            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()
            Dim arrParam(1) As SqlClient.SqlParameter
            arrParam(0) = GestioneDB.GetPar__IN("@idriga", idriga, SqlDbType.BigInt)
            arrParam(1) = GestioneDB.GetPar_OUT("@esito", 0, SqlDbType.Int)
            Dim artTransaction As SqlClient.SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(conn, artTransaction, "SP_MULTIAZ_DELETE_ORDINI_RICEVUTI_DA_CENTRALE", arrParam)
            esito = CType(arrParam(1).Value, Integer)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try
        Return esito
    End Function


    '''''''''''''''''''''''''''''''''''
    ' GESTIONE RICERCA CON BARCODE 
    '''''''''''''''''''''''''''''''''''
    Private Sub _txt_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txt_codice.KeyUp, _txt_descrizione.KeyUp
        Try

            ' The code box searches in mode 1, showing supplier codes. The description box
            ' searches in mode 2, showing descriptions. Both fill the shared _codici array.
            If CType(sender, Control).Name = "_txt_codice" Then

                LoadListBox(_codici, Me._lst_codici, Me._txt_codice, e, 1)
            Else
                LoadListBox(_codici, Me._lst_descrizione, Me._txt_descrizione, e, 2)

            End If


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the given list box with products matching the control's text, keeping matriceCodici
    ''' index-aligned with the list items. The down arrow moves into a visible list, and empty text
    ''' hides the list. The connection is destroyed on each path.
    ''' </summary>
    Private Sub LoadListBox(ByRef matriceCodici() As String, l As ListBox, c As Control, e As KeyEventArgs, ModalitaRicerca As Integer)
        Dim conn As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim tabella As New DataTable("PRODOTTI")
        Try
            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()

            ' Empty text hides the list and skips the query.
            If (c.Text.Length > 0 And Not c.Text.Equals("")) Then
                ' The down arrow moves the focus into an already filled list and selects its first
                ' item, with no new query.
                If e.KeyCode = Keys.Down And l.Visible And l.Items.Count > 0 Then
                    GestioneDB.DestroyConnection(conn)
                    l.Focus() : l.SelectedIndex = 0 : Exit Sub
                End If

                Try
                    ' Reset before the query, so after a search that finds nothing the array is
                    ' Nothing and no stale code stays linked to a list item.
                    matriceCodici = Nothing
                    Dim arrParm(1) As SqlClient.SqlParameter

                    arrParm(0) = GestioneDB.GetPar__IN("@prefx", c.Text, System.Data.SqlDbType.VarChar)

                    Select Case ModalitaRicerca
                        Case Is = 1
                            arrParm(1) = GestioneDB.GetPar__IN("@modalita", 1, System.Data.SqlDbType.Int)

                        Case Is = 2
                            arrParm(1) = GestioneDB.GetPar__IN("@modalita", 2, System.Data.SqlDbType.Int)
                    End Select

                    Dim artTransaction As SqlClient.SqlTransaction = Nothing

                    GestioneDB.FillDataTableBySPInTransazione(conn, artTransaction, "SP_MULTIAZ__SELECT_PRODOTTO", arrParm, tabella)

                    ' Hidden and emptied before the result is known. It reappears only when rows
                    ' come back.
                    l.Items.Clear() : l.Visible = False

                    If tabella.Rows.Count > 0 Then
                        l.Items.Clear()
                        For Each rigatab As DataRow In tabella.Rows
                            aggiungiElementoMatriceStringhe(matriceCodici)
                            ' Row i gets its product code at index i and its display text as item
                            ' i, so a list index can be used directly into matriceCodici.
                            matriceCodici(UBound(matriceCodici)) = rigatab.Item("CODICE")
                            Select Case ModalitaRicerca
                                Case Is = 1
                                    l.Items.Add(rigatab.Item("CODICEFORNITORE"))

                                Case Is = 2
                                    l.Items.Add(rigatab.Item("DESCRIZIONE"))

                            End Select
                        Next
                        l.Visible = True
                    Else
                        l.Visible = False
                    End If

                Catch ex As Exception
                    VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
                Finally
                    GestioneDB.DestroyConnection(conn)

                End Try

            Else
                l.Visible = False
                GestioneDB.DestroyConnection(conn)

            End If


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the clicked product to the order. On success it clears the search boxes, reloads the
    ''' grid and opens the new line for editing. The list is hidden whether or not a product was
    ''' chosen.
    ''' </summary>
    Private Sub _lsts_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lst_codici.Click, _lst_descrizione.Click
        Try
            Dim IdRIGA As Long = 0
            If CType(sender, Control).Name = "_lst_codici" Then
                If Me._lst_codici.SelectedIndex > -1 Then 'selezionato

                    ' The list index is used straight into _codici, which holds the codes from the
                    ' latest search.
                    IdRIGA = insertProdottoInOrdine(_codici(_lst_codici.SelectedIndex))

                    If IdRIGA = 0 Then
                        VisualizzazioneMessaggi.MSG_ERR("Prodotto NON aggiunto !", True)
                    Else
                        Me._txt_descrizione.Text = ""
                        Me._txt_codice.Text = ""
                        Me._txt_barcode.Text = ""
                        riempigrigliaOrdini()
                        ' Puts the new line's QTAEVASA cell into edit mode so the quantity can be
                        ' typed at once.
                        findProdottoInGriglia(IdRIGA)
                    End If


                End If
                Me._lst_codici.Visible = False


            Else
                If Me._lst_descrizione.SelectedIndex > -1 Then 'selezionato
                    IdRIGA = insertProdottoInOrdine(_codici(Me._lst_descrizione.SelectedIndex))

                    If IdRIGA = 0 Then
                        VisualizzazioneMessaggi.MSG_ERR("Prodotto NON aggiunto !", True)
                    Else
                        Me._txt_descrizione.Text = ""
                        Me._txt_codice.Text = ""
                        Me._txt_barcode.Text = ""
                        riempigrigliaOrdini()
                        findProdottoInGriglia(IdRIGA)
                    End If

                End If

                Me._lst_descrizione.Visible = False
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Function insertProdottoInOrdine(ByVal codiceProdotto As String) As Integer
        Dim conn As SqlConnection = New SqlConnection
        Dim esito As Integer = 0
        Try
            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()
            Dim arrParam(2) As SqlClient.SqlParameter
            arrParam(0) = GestioneDB.GetPar__IN("@codOrdine", _codiceOrdine, System.Data.SqlDbType.NChar, 16)
            arrParam(1) = GestioneDB.GetPar__IN("@codiceProdotto", codiceProdotto, System.Data.SqlDbType.NChar, 16)
            arrParam(2) = GestioneDB.GetPar_OUT("@idriga", 0, SqlDbType.BigInt)
            Dim artTransaction As SqlClient.SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(conn, artTransaction, "SP_MULTIAZ_INSERT_PRODOTTO_IN_ORDINE", arrParam)
            esito = CType(arrParam(2).Value, Integer)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try
        Return esito
    End Function

    ''' <summary>
    ''' aggiunge un prodotto all'ordine ricevuto
    ''' </summary>
    ''' <param name="barcode"></param>
    ''' <returns>restituisce l'id della riga aggiunta</returns>
    ''' <remarks></remarks>
    Private Function InsertProdottoByBarcode(ByVal barcode As String) As Long
        ' Adds the product identified by the barcode to the current order. The caller reads -1 as
        ' not in the catalogue, -2 as a barcode that is not unique, and 0 as not added; any other
        ' value is the new line id.
        Dim idRiga As Long = 0
        Dim conn As SqlConnection = New SqlConnection
        Try
            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()

            Dim arrParam(2) As SqlClient.SqlParameter
            ' The barcode is sent as @prefx, as VarChar of up to 255 characters.
            arrParam(0) = GestioneDB.GetPar__IN("@prefx", barcode, System.Data.SqlDbType.VarChar, 255)
            arrParam(1) = GestioneDB.GetPar_OUT("@idriga", 0, SqlDbType.BigInt)
            arrParam(2) = GestioneDB.GetPar__IN("@codOrdine", _codiceOrdine, System.Data.SqlDbType.NChar, 16)
            Dim artTransaction As SqlClient.SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(conn, artTransaction, "SP_MULTIAZ__INSERT_PRODOTTO_BY_BARCODE", arrParam)
            idRiga = CType(arrParam(1).Value, Long)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try
        Return idRiga
    End Function


    Private Sub _txtBarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txt_barcode.KeyDown
        Try
            ' Only Enter triggers the insert, so a scanner that ends its input with Enter adds one
            ' product per scan.
            If e.KeyCode = Keys.Enter Then
                Dim idRighePre As Long = InsertProdottoByBarcode(Me._txt_barcode.Text.Trim())
                ' Negative codes are checked before the success branch. Any value other than -1, 0
                ' and -2 is taken as the id of the new line.
                If idRighePre = -1 Then
                    VisualizzazioneMessaggi.MSG_ERR("Prodotto NON presente nell'anagrafica!", True)
                ElseIf idRighePre = 0 Then
                    VisualizzazioneMessaggi.MSG_ERR("Prodotto NON aggiunto !", True)
                ElseIf idRighePre = -2 Then
                    VisualizzazioneMessaggi.MSG_ERR("Barcode NON univoco !", True)
                Else

                    Me._txt_descrizione.Text = ""
                    Me._txt_codice.Text = ""
                    Me._txt_barcode.Text = ""
                    riempigrigliaOrdini()
                    findProdottoInGriglia(idRighePre)

                End If
                ' The barcode box is cleared after every outcome, ready for the next scan.
                Me._txt_barcode.Text = ""
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Scans the grid rows for the line whose hidden id equals IDRIGA, then makes its QTAEVASA cell
    ''' current and starts editing it with the text selected.
    ''' </summary>
    Private Sub findProdottoInGriglia(ByVal IDRIGA As Long)
        Try

            Dim rowCount As Integer = 0
            Dim i As Integer

            rowCount = Me._dgv_lista.RowCount
            For i = 0 To rowCount - 1
                If Me._dgv_lista(0, i).Value = IDRIGA Then
                    Me._dgv_lista.CurrentCell = _dgv_lista(5, i)
                    Me._dgv_lista.BeginEdit(True)
                    ' Setting IDRIGA to -1 keeps later rows from matching for the rest of the
                    ' loop, unless a row's id is itself -1.
                    IDRIGA = -1
                End If
            Next


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '   gestione array e vettori di stringhe e valori personalizzati   '
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)
        ' Grows the array by one element and keeps its contents. Nothing becomes a one-element
        ' array, and an array whose UBound is 2 becomes one whose UBound is 3. Callers then write
        ' at UBound.
        Dim nuovaDimensione As Integer = 0
        If Not IsNothing(matriceStringhe) Then
            nuovaDimensione = UBound(matriceStringhe) + 1
        End If
        ReDim Preserve matriceStringhe(nuovaDimensione)
    End Sub

    Private Sub rimuoviElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal indiceElemento As Integer)
        ' An index outside 0..UBound, or a Nothing array, leaves the array unchanged.
        If Not IsNothing(matriceStringhe) AndAlso (indiceElemento > -1 And indiceElemento <= UBound(matriceStringhe)) Then
            If UBound(matriceStringhe) > 0 Then
                ' Shifts later elements down one place. For example, removing index 1 from
                ' {"a","b","c"} gives {"a","c"}.
                For i = indiceElemento To UBound(matriceStringhe) - 1
                    matriceStringhe(i) = matriceStringhe(i + 1)
                Next
                ReDim Preserve matriceStringhe(UBound(matriceStringhe) - 1)
            Else
                ' Removing the only element leaves Nothing, not an empty array, in line with how
                ' aggiungiElementoMatriceStringhe starts from Nothing.
                matriceStringhe = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the index of the first element equal to the search string, or -1 when none matches
    ''' or the array is Nothing.
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal elementoDaCercare As String) As Integer
        Dim elementoTrovato As Integer = -1
        If Not IsNothing(matriceStringhe) Then
            For i = 0 To UBound(matriceStringhe)
                If matriceStringhe(i) = elementoDaCercare Then
                    elementoTrovato = i
                    Exit For
                End If
            Next
        End If
        Return elementoTrovato
    End Function
End Class
