' Handles the delivery-entry part of the newsstand distribution form: the user searches products
' in a paged list, picks one, types a quantity, and the product joins the in-memory array of the
' current delivery, which is then saved as one batch. The scrollbar handler and the list's key
' handlers share the page position (_vsbProdotti.Value) and the row index recorded on KeyDown
' (_idKp), so arrow keys at the list's edges turn the page. _btnAggiungi_Click fills each chosen
' product with stock and prices read by stored procedures and redraws _lsvDistribuzione through
' SincronizzaMatriceProdottiDistribuzione. InserisciEvasione obtains a new delivery code, prints
' the delivery note, and after confirmation writes every row in a single transaction.
Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.GestioneDB

Partial Public Class A052_EdicolaDistribuzione
    Inherits System.Windows.Forms.Form

#Region "Global Variables"




#End Region

#Region "Personal function"

    ''' <summary>
    ''' Each scrollbar move reloads the product list, using the scrollbar value as the start
    ''' position and _righeRichieste as the page size; the list is reloaded only while
    ''' _vsbProdottiAttiva is set.
    ''' </summary>
    Private Sub _vsbProdotti_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _vsbProdotti.ValueChanged
        Try
            _lblTEST.Text = _DG("00240515") & _vsbProdotti.Value & _DG("00240516") & _vsbProdotti.Minimum & _DG("00240517") & _vsbProdotti.Maximum

            ' The checked search-mode radio button decides which of the three filter arguments
            ' (barcode, title, subtitle) receives the search text; the other two are passed empty.
            If _vsbProdottiAttiva Then
                If _rdbBarcode.Checked Then
                    PopolaListaProdotti(_txtRicercaProdotto.Text, "", "", _vsbProdotti.Value, _righeRichieste)
                ElseIf _rdbTitolo.Checked Then
                    PopolaListaProdotti("", _txtRicercaProdotto.Text, "", _vsbProdotti.Value, _righeRichieste)
                ElseIf _rdbSottotitolo.Checked Then
                    PopolaListaProdotti("", "", _txtRicercaProdotto.Text, _vsbProdotti.Value, _righeRichieste)
                End If
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' KeyDown runs before the ListView moves its selection, so _idKp keeps the row the cursor was
    ''' on before the key; KeyUp reads it to tell whether an arrow was pressed on the first or last
    ''' visible row.
    ''' </summary>
    Private Sub _lsvProdotti_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _lsvProdotti.KeyDown
        Try
            ' Reset to -1 first, so with no selection no edge-row test in KeyUp can match.
            _idKp = -1
            For Each _kp_el As ListViewItem In _lsvProdotti.SelectedItems
                _idKp = _kp_el.Index
            Next
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Picking a row copies the matching entry of _matriceProdotti (same index as the list row)
    ''' into prodottoSelezionato; the selection is then cleared so the same row can be picked again.
    ''' </summary>
    Private Sub _lsvProdotti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lsvProdotti.Click
        Try
            For Each lvi As ListViewItem In _lsvProdotti.SelectedItems
                _lblTEST.Text = lvi.Index
                Dim valoreListaProdotti As String
                valoreListaProdotti = ""
                If _rdbBarcode.Checked Then
                    valoreListaProdotti = _matriceProdotti(lvi.Index).Barcode & _matriceProdotti(lvi.Index).BarcodeUscita
                ElseIf _rdbTitolo.Checked Then
                    valoreListaProdotti = _matriceProdotti(lvi.Index).Titolo
                ElseIf _rdbSottotitolo.Checked Then
                    valoreListaProdotti = _matriceProdotti(lvi.Index).Sottotitolo
                End If

                ' _selezioneDaLista is True only when the search box text differs from the picked
                ' product's value in the current search mode, e.g. typed "ABC" while the picked
                ' title is "ABCD" gives True.
                _selezioneDaLista = (Not _txtRicercaProdotto.Text = valoreListaProdotti)

                prodottoSelezionato = _matriceProdotti(lvi.Index)
                _lsvProdotti.SelectedIndices.Clear()
            Next lvi
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Enter repeats the click selection, while Up and Down at the page edges move the scrollbar by
    ''' one, which reloads the list through _vsbProdotti_ValueChanged.
    ''' </summary>
    Private Sub _lsvProdotti_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _lsvProdotti.KeyUp
        Try
            If e.KeyCode = Keys.Enter Then

                For Each lvi As ListViewItem In _lsvProdotti.SelectedItems
                    _lblTEST.Text = lvi.Index
                    Dim valoreListaProdotti As String
                    valoreListaProdotti = ""
                    If _rdbBarcode.Checked Then
                        valoreListaProdotti = _matriceProdotti(lvi.Index).Barcode & _matriceProdotti(lvi.Index).BarcodeUscita
                    ElseIf _rdbTitolo.Checked Then
                        valoreListaProdotti = _matriceProdotti(lvi.Index).Titolo
                    ElseIf _rdbSottotitolo.Checked Then
                        valoreListaProdotti = _matriceProdotti(lvi.Index).Sottotitolo
                    End If

                    _selezioneDaLista = (Not _txtRicercaProdotto.Text = valoreListaProdotti)

                    prodottoSelezionato = _matriceProdotti(lvi.Index)
                    _lsvProdotti.SelectedIndices.Clear()
                Next lvi
            ElseIf e.KeyCode = Keys.Up Then
                For Each lvi As ListViewItem In _lsvProdotti.SelectedItems
                    ' Up on row 0 scrolls back one step and reselects the new top row; when the
                    ' scrollbar is already at 1 or lower, focus goes back to the search box and
                    ' the END key puts the caret after the typed text.
                    If _idKp = 0 Then
                        If _vsbProdotti.Value > 1 Then
                            _vsbProdotti.Value -= 1
                            _lsvProdotti.Items(0).Selected = True
                            _lsvProdotti.Items(0).Focused = True
                        Else
                            _txtRicercaProdotto.Focus()
                            SendKeys.Send("{END}")
                        End If
                    End If
                Next lvi
            ElseIf e.KeyCode = Keys.Down Then
                For Each lvi As ListViewItem In _lsvProdotti.SelectedItems
                    ' Down on the last row (_righeRichieste - 1) scrolls forward one step. The
                    ' limit keeps Value at no more than Maximum - LargeChange + 1, which is the
                    ' highest value a user can reach by scrolling; e.g. Maximum 50 and LargeChange
                    ' 10 allow steps up to 41.
                    If _idKp = (_righeRichieste - 1) Then
                        If _vsbProdotti.Value <= (_vsbProdotti.Maximum - _vsbProdotti.LargeChange) Then
                            _vsbProdotti.Value += 1
                            _lsvProdotti.Items(_righeRichieste - 1).Selected = True
                            _lsvProdotti.Items(_righeRichieste - 1).Focused = True
                        End If
                    End If
                Next lvi
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' On leaving the list the recorded row and all selection and focus marks are cleared, so a
    ''' later KeyUp cannot act on a stale position.
    ''' </summary>
    Private Sub _lsvProdotti_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lsvProdotti.LostFocus
        Try
            _idKp = -1
            _lsvProdotti.SelectedIndices.Clear()
            For Each lvi As ListViewItem In _lsvProdotti.Items
                lvi.Focused = False
            Next lvi
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnInserisciDistribuzione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnInserisciDistribuzione.Click
        InserisciEvasione()
        clienteSelezionato = clienteSelezionato
    End Sub

    Private Sub _btnModificaDistribuzione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnModificaDistribuzione.Click
        AggiornaEvasione()
        clienteSelezionato = clienteSelezionato
    End Sub

    Private Sub _btnAggiungi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAggiungi.Click
        ' While the return mode is both checked and enabled, products cannot be added; only an
        ' informational message is shown.
        If _rdbEffettuaResa.Checked And _rdbEffettuaResa.Enabled Then
            MSG_INFO(_DG("00240518") + Chr(13) + Chr(10) + _DG("00240519"), True)
        Else
            Try
                ' Adding is possible only while a new distribution is being built; otherwise the
                ' click does nothing.
                If _nuovaDistribuzione Then
                    ' A customer must be chosen first; with an empty customer code the search box
                    ' is cleared and gets focus.
                    If _clienteSelezionato.Codice = "" Then
                        MSG_INFO(_DG("00240520"), True)
                        _txtRicercaCliente.Text = ""
                        _txtRicercaCliente.Focus()
                        Exit Sub
                    Else

                        ' PRIMA VERIFICA CHE IL PRODOTTO CHE SI STA PER INSERIRE NON SIA PRESENTE DA ALLA MATRICE DI EVASIONE
                        If Not IsNothing(_matriceProdottiDistribuzioneCorrente) Then
                            ' The same product cannot be entered twice: a match on CodInforete
                            ' with any row already in the array cancels the addition.
                            For i As Integer = 0 To UBound(_matriceProdottiDistribuzioneCorrente)
                                If _matriceProdottiDistribuzioneCorrente(i).CodInforete = _prodottoSelezionato.CodInforete Then
                                    MSG_INFO(_DG("00240521"), True)
                                    _txtRicercaProdotto.Text = ""
                                    _txtRicercaProdotto.Focus()
                                    Exit Sub
                                End If
                            Next
                        End If
                        ' FINE VERIFICA INSERIMENTO PRODOTTO DOPPIO

                        If _codiceEvasioneCorrente <> "" Then
                            ' When a delivery is already current, the new row takes its code, and
                            ' its delivery date is used as both the delivery date and the return
                            ' date.
                            _prodottoSelezionato.CodEvasione = _codiceEvasioneCorrente
                            _prodottoSelezionato.DataEvasione = _dataEvasioneCorrente
                            _prodottoSelezionato.DataResa = _dataEvasioneCorrente
                        End If

                        _prodottoSelezionato.CodCliente = _clienteSelezionato.Codice

                        _prodottoSelezionato.Giacenza = RecuperaGiacenzaAttualeProdotto(_prodottoSelezionato.CodiceArticolo)

                        _prodottoSelezionato.PrezzoAcquisto = RecuperaPrezzoAcquistoProdottoEdicola(_prodottoSelezionato.CodInforete)
                        _prodottoSelezionato.PrezzoVendita = RecuperaPrezzoVenditaProdottoEdicola(_prodottoSelezionato.CodInforete)

                        ' Reset before the keypad opens, so values left from an earlier entry are
                        ' not read back if the dialog leaves the buffers unchanged.
                        _bufferTastierino = 0
                        _bufferAnnulloTastierino = False

                        _tastNum = New TastierinoNumericoNEW(Me, _DG("00240522") & Chr(13) & Chr(10) & _DG("00240523") & _prodottoSelezionato.Giacenza & ")", 0, False, False, False, 0, True)
                        _tastNum.ShowDialog()
                        _tastNum = Nothing

                        ' The quantity entered in the dialog is read from _bufferTastierino after
                        ' the dialog closes.
                        _prodottoSelezionato.QtaEvasa = _bufferTastierino

                        ' A cancelled keypad or a quantity of zero adds nothing; otherwise the
                        ' array gains one slot, the product goes into its last index, and the
                        ' visible list is rebuilt from the array.
                        If Not _bufferAnnulloTastierino And _prodottoSelezionato.QtaEvasa <> 0 Then
                            aggiungiElementoMatriceProdotti(_matriceProdottiDistribuzioneCorrente)
                            _matriceProdottiDistribuzioneCorrente(UBound(_matriceProdottiDistribuzioneCorrente)) = _prodottoSelezionato
                            SincronizzaMatriceProdottiDistribuzione()
                        End If
                    End If
                    ' The search box is cleared and refocused after every attempt, whether or not
                    ' the product was added.
                    _txtRicercaProdotto.Text = ""
                    _txtRicercaProdotto.Focus()
                End If
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            End Try
        End If
    End Sub

    Private Function RecuperaGiacenzaAttualeProdotto(ByVal codProdotto As String) As Decimal
        Dim _conn As New SqlClient.SqlConnection
        Dim _giacenza As Decimal = 0
        Dim _giacenzaSfuso As Decimal = 0
        Dim _giacenzaInConfezioni As Decimal = 0

        Try
            _conn.ConnectionString = getStringConnection(Values.Applicativo.CL_I)
            _conn.Open()

            ' The bound 3 gives four parameters: one input code and three float outputs.
            Dim _par((3)) As SqlClient.SqlParameter

            _par(0) = GetPar__IN("@codProdotto", codProdotto, SqlDbType.NChar, 16)
            _par(1) = GetPar_OUT("@giacenza", 0, SqlDbType.Float)
            _par(2) = GetPar_OUT("@giacenzaSfuso", 0, SqlDbType.Float)
            _par(3) = GetPar_OUT("@giacenzaInConfezioni", 0, SqlDbType.Float)

            EseguiSPInTransazione(_conn, Nothing, "SP_REV_GIACENZE_PRODOTTI_GET_GIACENZE", _par)

            ' An output that is Nothing or DBNull leaves its value at 0.
            If Not IsNothing(_par(1).Value) AndAlso Not IsDBNull(_par(1).Value) Then
                _giacenza = CType(_par(1).Value, Decimal)
            End If

            If Not IsNothing(_par(2).Value) AndAlso Not IsDBNull(_par(2).Value) Then
                _giacenzaSfuso = CType(_par(2).Value, Decimal)
            End If

            If Not IsNothing(_par(3).Value) AndAlso Not IsDBNull(_par(3).Value) Then
                _giacenzaInConfezioni = CType(_par(3).Value, Decimal)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            ' The connection is released in Finally, so it is freed even when the procedure
            ' throws.
            DestroyConnection(_conn)
        End Try

        Return _giacenza

    End Function

    Private Function RecuperaPrezzoVenditaProdottoEdicola(ByVal codInforete As String) As Decimal
        Dim _conn As New SqlClient.SqlConnection
        Dim _prezzoVendita As Decimal = 0

        Try
            _conn.ConnectionString = getStringConnection(Values.Applicativo.CL_I)
            _conn.Open()

            Dim _par((1)) As SqlClient.SqlParameter

            _par(0) = GetPar__IN("@codiceInforete", codInforete, SqlDbType.VarChar, 12)
            _par(1) = GetPar_OUT("@prezzo", 0, SqlDbType.Float)

            EseguiSPInTransazione(_conn, Nothing, "SP_RALRETOR_GET_PREZZO_VENDITA", _par)

            ' Only Nothing is checked here; a DBNull output goes to CType, which throws, and the
            ' Catch then returns 0.
            If Not IsNothing(_par(1).Value) Then
                _prezzoVendita = CType(_par(1).Value, Decimal)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            DestroyConnection(_conn)
        End Try

        Return _prezzoVendita

    End Function

    ''' <summary>
    ''' Same pattern as the sale price, using the purchase-price procedure; the result is 0 after an
    ''' error is shown.
    ''' </summary>
    Private Function RecuperaPrezzoAcquistoProdottoEdicola(ByVal codInforete As String) As Decimal
        Dim _conn As New SqlClient.SqlConnection
        Dim _prezzoAcquisto As Decimal = 0

        Try
            _conn.ConnectionString = getStringConnection(Values.Applicativo.CL_I)
            _conn.Open()

            Dim _par((1)) As SqlClient.SqlParameter

            _par(0) = GetPar__IN("@codiceInforete", codInforete, SqlDbType.VarChar, 12)
            _par(1) = GetPar_OUT("@prezzo", 0, SqlDbType.Float)

            EseguiSPInTransazione(_conn, Nothing, "SP_RALRETOR_GET_PREZZO_ACQUISTO", _par)

            If Not IsNothing(_par(1).Value) Then
                _prezzoAcquisto = CType(_par(1).Value, Decimal)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            DestroyConnection(_conn)
        End Try

        Return _prezzoAcquisto

    End Function

    ''' <summary>
    ''' Rebuilds _lsvDistribuzione from the current delivery array, one row per element in array
    ''' order, so list indices match array indices.
    ''' </summary>
    Private Sub SincronizzaMatriceProdottiDistribuzione()
        ' The enabled state of the return button selects the colouring mode for the whole rebuild.
        Dim _effectuaResa As Boolean = Me._btnEffettuaResa.Enabled
        _lsvDistribuzione.Items.Clear()
        Try

            If Not IsNothing(_matriceProdottiDistribuzioneCorrente) Then

                For t As Integer = 0 To UBound(_matriceProdottiDistribuzioneCorrente)

                    Dim _lvi As New ListViewItem
                    Dim n2 As Integer = t

                    ' In return mode the whole row is coloured: light yellow for a return in
                    ' progress, light red for a completed return, white otherwise.
                    If _effectuaResa Then
                        If _matriceProdottiDistribuzioneCorrente(n2).resoInCorso Then
                            _lvi.BackColor = Color.FromArgb(255, 255, 255, 192)
                        Else
                            If _matriceProdottiDistribuzioneCorrente(n2).ResaEffettuata Then
                                _lvi.BackColor = Color.FromArgb(255, 255, 128, 128)
                            Else
                                _lvi.BackColor = Color.White
                            End If
                        End If
                    Else
                        ' Outside return mode each sub-item keeps its own style, which lets the
                        ' red stock cell below show; in return mode the row style applies to every
                        ' cell and hides that colour.
                        _lvi.UseItemStyleForSubItems = False
                    End If
                    _lvi.SubItems(0).Text = _matriceProdottiDistribuzioneCorrente(n2).CodEvasione
                    _lvi.SubItems.Add(_matriceProdottiDistribuzioneCorrente(n2).CodCliente)
                    _lvi.SubItems.Add(_matriceProdottiDistribuzioneCorrente(n2).DataEvasione)
                    _lvi.SubItems.Add(_matriceProdottiDistribuzioneCorrente(n2).CodInforete)
                    _lvi.SubItems.Add(_matriceProdottiDistribuzioneCorrente(n2).CodiceArticolo)
                    _lvi.SubItems.Add(_matriceProdottiDistribuzioneCorrente(n2).Titolo)
                    _lvi.SubItems.Add(_matriceProdottiDistribuzioneCorrente(n2).Sottotitolo)
                    _lvi.SubItems.Add(_matriceProdottiDistribuzioneCorrente(n2).QtaEvasa)
                    _lvi.SubItems.Add(_matriceProdottiDistribuzioneCorrente(n2).QtaResa)
                    _lvi.SubItems.Add(_matriceProdottiDistribuzioneCorrente(n2).QtaVenduta)
                    _lvi.SubItems.Add(_matriceProdottiDistribuzioneCorrente(n2).ResaEffettuata)

                    ' Zero or negative stock is written in red on white.
                    If _matriceProdottiDistribuzioneCorrente(n2).Giacenza <= 0 Then
                        _lvi.SubItems.Add(_matriceProdottiDistribuzioneCorrente(n2).Giacenza, Color.Red, Color.White, _lsvDistribuzione.Font)
                    Else
                        _lvi.SubItems.Add(_matriceProdottiDistribuzioneCorrente(n2).Giacenza)
                    End If

                    ' When an exit barcode exists, the column shows the trimmed barcode and the
                    ' exit barcode joined by a dash, e.g. "977123" and "01" become "977123-01".
                    If Trim(_matriceProdottiDistribuzioneCorrente(n2).BarcodeUscita) <> "" Then
                        _lvi.SubItems.Add(Trim(_matriceProdottiDistribuzioneCorrente(n2).Barcode) & "-" & _matriceProdottiDistribuzioneCorrente(n2).BarcodeUscita)
                    Else
                        _lvi.SubItems.Add(Trim(_matriceProdottiDistribuzioneCorrente(n2).Barcode))
                    End If

                    _lvi.SubItems.Add(_matriceProdottiDistribuzioneCorrente(n2).NumeroResa)
                    _lvi.SubItems.Add(_matriceProdottiDistribuzioneCorrente(n2).PrezzoAcquisto)
                    _lvi.SubItems.Add(_matriceProdottiDistribuzioneCorrente(n2).PrezzoVendita)
                    _lvi.SubItems.Add(_matriceProdottiDistribuzioneCorrente(n2).DataResa)
                    _lsvDistribuzione.Items.Add(_lvi)
                Next
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the current delivery: with no array it returns at once; otherwise it gets a new code,
    ''' prints the note with that code, and after confirmation inserts every row under one
    ''' transaction.
    ''' </summary>
    Private Sub InserisciEvasione()
        Dim mycmd As String = ""
        Dim _trans As SqlClient.SqlTransaction = Nothing

        Dim _conn As New SqlClient.SqlConnection

        Try
            If IsNothing(_matriceProdottiDistribuzioneCorrente) Then Exit Sub
            '================================================================================
            '== Acquisizione del codice evasione prima di aprir la connessione e la transa.
            '== In transazione non funziona, non so perche.

            mycmd = AUTOINCID_Distribuzioni_Satelliti()


            '================================================================================
            '== Stampa della lista prodotti che costituiscono il contenuto della pacco.

            Cursor.Current = Cursors.WaitCursor
            ' The delivery note is printed with the new code before the user confirms the save, so
            ' a code is taken even when the save is then declined.
            _Stampa_bolla(1, mycmd)
            Cursor.Current = Cursors.Default

            If MSG_QUESTION(_DG("00240527"), True) Then

                _conn.ConnectionString = getStringConnection(Values.Applicativo.CL_I)
                _conn.Open()
                ' All inserts share one connection and transaction, so either every row is kept or
                ' none is.
                _trans = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)

                Dim passed As Integer = 0

                For t As Integer = 0 To UBound(_matriceProdottiDistribuzioneCorrente)
                    ' prima inserisce la distribuzione
                    _matriceProdottiDistribuzioneCorrente(t).CodEvasione = mycmd
                    ' A non-zero result from an insert counts as failure and stops the loop, so no
                    ' further rows are attempted.
                    passed = InserisciRecordDistribuzione(_conn, _trans, _matriceProdottiDistribuzioneCorrente(t))
                    If passed <> 0 Then Exit For

                Next

                ' caso 1 : tutto andato bene
                If passed = 0 Then
                    ' Commit happens only when every row returned 0; otherwise the transaction is
                    ' rolled back and an error message is shown.
                    _trans.Commit()
                Else
                    ' caso 2 : qualcosa è andato storto
                    _trans.Rollback()
                    MSG_ERR(_DG("00240524"), True)
                End If
            Else
                ' Declining the save sets _svuota_matriceProdottiDistribuzioneCorrente to False.
                _svuota_matriceProdottiDistribuzioneCorrente = False
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            DestroyConnection(_conn)
        End Try

    End Sub

#End Region

End Class
