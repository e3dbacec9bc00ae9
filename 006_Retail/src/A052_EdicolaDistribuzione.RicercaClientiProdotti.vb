' Drives a newsstand distribution screen. The user picks a customer by incremental search and a
' product by paged incremental search, then edits quantities on the current distribution's product
' rows through a numeric keypad dialog. Selecting a row in _lsvDistribuzioniCliente sets
' _evasioneSelezionata. AbilitazionePulsantiDinamica reads it together with _clienteSelezionato
' and the two radio buttons to decide which buttons are enabled, and _lsvDistribuzione_Click reads
' those Enabled states to choose return entry, modification or insertion. Customer and product
' lists are filled from stored procedures into _matriceClienti and _matriceProdotti, appended row
' by row with the visible list so indexes match. Static flags in the TextChanged handlers keep
' their own text rewrites from undoing an automatic single-match selection.
Imports ElriTor
Imports ElriTor.Values
Imports System.Data.SqlClient
Imports ElriTor.GestioneDB
Imports ElriTor.GestioneErrori
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.Libreria_Impostazioni

Partial Public Class A052_EdicolaDistribuzione
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each newly selected delivery opens in return mode, because _rdbEffettuaResa is checked
    ''' before the buttons are recomputed. If that radio was not already checked, its CheckedChanged
    ''' handler also runs and sees the new _evasioneSelezionata.
    ''' </summary>
    Private Sub _lsvDistribuzioniCliente_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lsvDistribuzioniCliente.SelectedIndexChanged
        Try
            ' -1 means no delivery is selected. The loop overwrites it with the index of the last
            ' selected item, so it stays -1 when the selection is empty.
            _evasioneSelezionata = -1
            For Each item As ListViewItem In _lsvDistribuzioniCliente.SelectedItems
                _evasioneSelezionata = item.Index
            Next
            _rdbEffettuaResa.Checked = True
            Call AbilitazionePulsantiDinamica()
            If _evasioneSelezionata <> -1 Then
                ' The first column's text is the key for the detail load. Subitem 1 goes through
                ' CDate, so text that is not a date throws and lands in the Catch.
                Call CaricaDettaglioDistribuzioniCliente(_lsvDistribuzioniCliente.Items(_evasioneSelezionata).Text)
                _codiceEvasioneCorrente = _lsvDistribuzioniCliente.Items(_evasioneSelezionata).Text
                _dataEvasioneCorrente = CDate(_lsvDistribuzioniCliente.Items(_evasioneSelezionata).SubItems(1).Text)
            Else
                ' With no delivery selected, the product array is set to Nothing before
                ' SincronizzaMatriceProdottiDistribuzione runs, and the current code and date are
                ' cleared.
                _matriceProdottiDistribuzioneCorrente = Nothing
                Call SincronizzaMatriceProdottiDistribuzione()
                _codiceEvasioneCorrente = ""
                _dataEvasioneCorrente = Nothing
            End If
        Catch ex As Exception
            ' Errors are traced and shown through MSG_ERR. They are not rethrown, so the form
            ' stays open.
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Runs both when _rdbEffettuaResa gains the check and when it loses it. Moving to reopen mode
    ''' is refused while any product row has ResaEffettuata set; the handler then puts the check
    ''' back.
    ''' </summary>
    Private Sub _rdbEffettuaResa_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rdbEffettuaResa.CheckedChanged
        ' A Static local that survives between calls. It is set just before the handler re-checks
        ' the radio itself, so the nested CheckedChanged raised by that assignment returns at once
        ' and clears the flag.
        Static annullaRdbEffettuaResaCheckedChanged As Boolean = False
        If annullaRdbEffettuaResaCheckedChanged = True Then
            annullaRdbEffettuaResaCheckedChanged = False
            Exit Sub
        End If
        Try
            Dim isValorizzato As Boolean = False
            Dim i As Integer
            ' The scan only matters when the change left _rdbRiapriBolla checked.
            If _rdbRiapriBolla.Checked = True Then
                If Not IsNothing(_matriceProdottiDistribuzioneCorrente) Then
                    ' Stops at the first row whose return has already been made.
                    For i = 0 To UBound(_matriceProdottiDistribuzioneCorrente, 1)
                        If _matriceProdottiDistribuzioneCorrente(i).ResaEffettuata = True Then
                            isValorizzato = True
                            Exit For
                        End If
                    Next
                End If
                If isValorizzato = True Then
                    annullaRdbEffettuaResaCheckedChanged = True
                    ' This assignment raises CheckedChanged again, and the flag set just above
                    ' makes that nested call exit.
                    _rdbEffettuaResa.Checked = True
                    Call MSG_INFO(_DG("00240503") & vbNewLine & _DG("00240504"), True)
                    Exit Sub
                End If
            End If

            ' In the accepted case the buttons are recomputed for the new mode, and the selected
            ' delivery's detail is reloaded.
            Call AbilitazionePulsantiDinamica()
            If _evasioneSelezionata <> -1 Then
                Call CaricaDettaglioDistribuzioniCliente(_lsvDistribuzioniCliente.Items(_evasioneSelezionata).Text)
            End If

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Enabling rules: with no customer code every control is off. With a customer but no delivery,
    ''' only insertion is on. With both, the two radios are on, modify follows _rdbRiapriBolla,
    ''' return follows _rdbEffettuaResa, and insertion is off. _lsvDistribuzione_Click tests these
    ''' Enabled states in the order return, modify, insert, so each click takes at most one path.
    ''' </summary>
    Private Sub AbilitazionePulsantiDinamica()
        If _clienteSelezionato.Codice = "" Then
            _rdbEffettuaResa.Enabled = False
            _rdbRiapriBolla.Enabled = False
            _btnModificaDistribuzione.Enabled = False
            _btnEffettuaResa.Enabled = False
            _btnInserisciDistribuzione.Enabled = False
        Else
            If _evasioneSelezionata = -1 Then
                _rdbEffettuaResa.Enabled = False
                _rdbRiapriBolla.Enabled = False
                _btnModificaDistribuzione.Enabled = False
                _btnEffettuaResa.Enabled = False
                _btnInserisciDistribuzione.Enabled = True
            Else
                _rdbEffettuaResa.Enabled = True
                _rdbRiapriBolla.Enabled = True
                _btnModificaDistribuzione.Enabled = _rdbRiapriBolla.Checked
                _btnEffettuaResa.Enabled = _rdbEffettuaResa.Checked
                _btnInserisciDistribuzione.Enabled = False
            End If
        End If
    End Sub

    Private Sub _lsvDistribuzione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lsvDistribuzione.Click
        Try
            ' Stays -1 when the click leaves no item selected; then no edit is made and only the
            ' clear and resync below run.
            Dim i As Integer = -1
            For Each item As ListViewItem In _lsvDistribuzione.SelectedItems
                i = item.Index
            Next
            If i <> -1 Then
                If _btnEffettuaResa.Enabled = True Then
                    ' In return mode a row whose return is already made is rejected, and its
                    ' selection is cleared.
                    If _matriceProdottiDistribuzioneCorrente(i).ResaEffettuata = True Then
                        Call MSG_INFO(_DG("00240505"), True)
                        _lsvDistribuzione.SelectedItems.Clear()
                        Exit Sub
                    End If
                    ' The buffers are reset so a value left by an earlier dialog is not reused.
                    ' After ShowDialog, _bufferAnnulloTastierino = False is treated as accepted
                    ' and _bufferTastierino as the entered quantity.
                    _bufferTastierino = 0
                    _bufferAnnulloTastierino = False
                    _tastNum = New TastierinoNumericoNEW(Me, _DG("00240506") & vbNewLine & _DG("00240507") & _matriceProdottiDistribuzioneCorrente(i).QtaEvasa & ")", 0D, False, False, False, 0, True)
                    _tastNum.ShowDialog()
                    _tastNum = Nothing
                    If _bufferAnnulloTastierino = False Then
                        ' A return cannot exceed the delivered quantity. Example: QtaEvasa 10 and
                        ' 3 entered gives QtaResa 3 and QtaVenduta 7; 12 entered shows the message
                        ' and leaves. That exit skips the selection clear and resync at the end.
                        If _bufferTastierino > _matriceProdottiDistribuzioneCorrente(i).QtaEvasa Then
                            Call MSG_INFO(_DG("00240508") & vbNewLine & _DG("00240509"), True)
                            Exit Sub
                        End If
                        _matriceProdottiDistribuzioneCorrente(i).QtaResa = _bufferTastierino
                        _matriceProdottiDistribuzioneCorrente(i).QtaVenduta = _matriceProdottiDistribuzioneCorrente(i).QtaEvasa - _matriceProdottiDistribuzioneCorrente(i).QtaResa
                        ' resoInCorso marks the row as changed in this session and is kept apart
                        ' from ResaEffettuata.
                        _matriceProdottiDistribuzioneCorrente(i).resoInCorso = True
                    End If

                ElseIf _btnModificaDistribuzione.Enabled = True Then
                    _bufferTastierino = 0
                    _bufferAnnulloTastierino = False
                    _tastNum = New TastierinoNumericoNEW(Me, _DG("00240510") & vbNewLine & _DG("00240511") & _matriceProdottiDistribuzioneCorrente(i).Giacenza & ")", 0D, False, False, False, 0, True)
                    _tastNum.ShowDialog()
                    _tastNum = Nothing
                    If _bufferAnnulloTastierino = False Then
                        ' In modify mode a nonzero entry replaces QtaEvasa, and zero removes the
                        ' row from the array. Giacenza appears only in the prompt text.
                        If _bufferTastierino <> 0 Then
                            _matriceProdottiDistribuzioneCorrente(i).QtaEvasa = _bufferTastierino
                        Else
                            ' Removing the row shifts the later indexes. The list is redrawn from
                            ' the array at the end, so its rows line up again.
                            Call rimuoviElementoMatriceProdotti(_matriceProdottiDistribuzioneCorrente, i)
                        End If
                    End If
                ElseIf _btnInserisciDistribuzione.Enabled = True Then
                    ' Insert mode uses the same rule as modify mode (nonzero sets QtaEvasa, zero
                    ' removes) and differs only in the prompt strings.
                    _bufferTastierino = 0
                    _bufferAnnulloTastierino = False
                    _tastNum = New TastierinoNumericoNEW(Me, _DG("00240512") & vbNewLine & _DG("00240513") & _matriceProdottiDistribuzioneCorrente(i).Giacenza & ")", 0D, False, False, False, 0, True)
                    _tastNum.ShowDialog()
                    _tastNum = Nothing
                    If _bufferAnnulloTastierino = False Then
                        If _bufferTastierino <> 0 Then
                            _matriceProdottiDistribuzioneCorrente(i).QtaEvasa = _bufferTastierino
                        Else
                            Call rimuoviElementoMatriceProdotti(_matriceProdottiDistribuzioneCorrente, i)
                        End If
                    End If
                End If
            End If
            ' The selection is cleared and the list is rebuilt from the array, so it shows any
            ' edit or removal made above.
            _lsvDistribuzione.SelectedItems.Clear()
            Call SincronizzaMatriceProdottiDistribuzione()
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' One handler for focus gained or lost on either control. The dropdown is visible while the
    ''' text box or the list has focus. When focus leaves both, the list hides and the text reverts
    ''' to the selected customer's name, discarding any partly typed filter.
    ''' </summary>
    Private Sub VisualizzaNascondiListaRicercaCliente(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles _txtRicercaCliente.GotFocus, _txtRicercaCliente.LostFocus, _lstRicercaCliente.GotFocus, _lstRicercaCliente.LostFocus

        If _txtRicercaCliente.Focused = True Or _
            _lstRicercaCliente.Focused = True Then
            _lstRicercaCliente.Visible = True
        Else
            _lstRicercaCliente.Visible = False
            _txtRicercaCliente.Text = clienteSelezionato.Denominazione
        End If
    End Sub

    ''' <summary>
    ''' Each edit re-queries the customers. One match auto-selects it and fills in the full name.
    ''' Zero matches restores the previous text, so the keystroke is undone. Several matches clear
    ''' the selection.
    ''' </summary>
    Private Sub _txtRicercaCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtRicercaCliente.TextChanged
        ' Holds the last accepted text across calls; it is the value restored when a new text
        ' matches nothing.
        Static preTesto As String = ""

        Try
            Call PopolaListaClienti(_txtRicercaCliente.Text)

            ' Writing the full name at 183 raises TextChanged again, and that nested call still
            ' finds one match. selezione = True stops it from selecting again. The flag resets
            ' only when several matches appear.
            Static selezione As Boolean = False
            If _lstRicercaCliente.Items.Count = 1 Then
                If selezione = False Then
                    selezione = True
                    _txtRicercaCliente.Text = CStr(_lstRicercaCliente.Items(0))
                    ' Replacing Text moves the caret, so {END} puts it back after the last
                    ' character.
                    SendKeys.Send("{END}")
                    clienteSelezionato = _matriceClienti(0)
                    _txtRicercaCliente.BackColor = Color.FromArgb(255, 255, 255, 192)
                End If
            ElseIf _lstRicercaCliente.Items.Count = 0 Then
                ' Example: "ROS" matches and "ROSX" matches nothing, so the text goes back to
                ' "ROS".
                _txtRicercaCliente.Text = preTesto
                SendKeys.Send("{END}")
            Else
                ' A new ClienteInt stands for no selection and restores the plain background.
                clienteSelezionato = New ClienteInt
                _txtRicercaCliente.BackColor = SystemColors.Window
                selezione = False
            End If
            preTesto = _txtRicercaCliente.Text
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _lstRicercaCliente_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstRicercaCliente.SelectedIndexChanged
        Try
            ' -1 arrives when the handler itself resets SelectedIndex at 212; the test below
            ' ignores it.
            Dim index As Integer = _lstRicercaCliente.SelectedIndex
            If index > -1 Then
                ' The customer is copied to a local before Text is assigned. That assignment
                ' raises TextChanged, which rebuilds _matriceClienti and this list.
                Dim cliente As ClienteInt = _matriceClienti(index)
                _txtRicercaCliente.Text = cliente.Denominazione
                clienteSelezionato = cliente
                _txtRicercaCliente.BackColor = Color.FromArgb(255, 255, 255, 192)
                _txtRicercaCliente.Focus()
                SendKeys.Send("{END}")
                ' Resetting lets the same entry be picked again and raises this event once more
                ' with -1.
                _lstRicercaCliente.SelectedIndex = -1
            End If
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' The array and list are emptied before the query, so a failed query leaves both empty. Column
    ''' 0 fills Codice and column 2 fills the name. One array element and one list item are added
    ''' per row, keeping their indexes aligned.
    ''' </summary>
    Private Sub PopolaListaClienti(ByVal filtro As String)
        Dim objconn As New SqlConnection
        Dim rd As SqlDataReader = Nothing

        _matriceClienti = Nothing
        _lstRicercaCliente.Items.Clear()
        Try
            objconn.ConnectionString = getStringConnection(Applicativo.Retail)
            objconn.Open()

            Dim myPar(1) As SqlParameter

            myPar(0) = GetPar__IN("@filtro", filtro, SqlDbType.NVarChar, 200)
            ' @ricercaPerNomeBreve is always passed as False here.
            myPar(1) = GetPar__IN("@ricercaPerNomeBreve", False, SqlDbType.Bit, 0)

            Dim myTrans As System.Data.SqlClient.SqlTransaction = Nothing
            Call FillReaderBySPInTransazione(objconn, myTrans, "SP_SELECT_CLIENTI_FORSCONTRINO", myPar, rd)
            While rd.Read()
                Call aggiungiElementoMatriceClienti(_matriceClienti)
                _matriceClienti(UBound(_matriceClienti)).Codice = Trim(rd(0).ToString)
                _matriceClienti(UBound(_matriceClienti)).Denominazione = Trim(rd(2).ToString)
                _lstRicercaCliente.Items.Add(Trim(rd(2).ToString))
            End While
            rd.Dispose()
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Exit Sub
        Finally
            ' DestroyConnection runs in Finally, so it is reached both after success and after the
            ' early Exit Sub in the Catch.
            Call DestroyConnection(objconn)
        End Try
    End Sub

    ''' <summary>
    ''' A product with CodInforete Nothing means "no product". Assigning the same real product again
    ''' does nothing, so the search in deliveries is not run twice.
    ''' </summary>
    Private Property prodottoSelezionato() As ProdottoInt
        Get
            Return _prodottoSelezionato
        End Get
        Set(ByVal value As ProdottoInt)
            ' A product with CodInforete Nothing never takes this shortcut, so clearing always
            ' resets the labels and disables _btnAggiungi.
            If IsNothing(value.CodInforete) = False And value.Equals(_prodottoSelezionato) Then
                Exit Property
            End If

            _prodottoSelezionato = value
            If IsNothing(value.CodInforete) Then
                _lblCodiceProdotto.Text = ""
                _lblDenominazioneProdotto.Text = ""
                _txtRicercaProdotto.BackColor = SystemColors.Window
                _btnAggiungi.Enabled = False
            Else
                _lblCodiceProdotto.Text = value.CodiceArticolo
                _lblDenominazioneProdotto.Text = value.Titolo

                _txtRicercaProdotto.BackColor = Color.FromArgb(255, 255, 255, 192)
                _btnAggiungi.Enabled = True

                ' The delivery search handler is called directly with Nothing for sender and e.
                If _chkRicercaNelleEvasioni.Checked = True Then
                    _btnCercaNelleDistribuzioni_Click(Nothing, Nothing)
                End If
                ' Moving focus to _btnAggiungi takes it away from the search controls. Their
                ' LostFocus handler then hides the product list and rewrites the search text from
                ' the selected product.
                _btnAggiungi.Focus()
            End If
        End Set
    End Property

    ''' <summary>
    ''' GotFocus and LostFocus are handled for the text box and radios, but only LostFocus for the
    ''' list view and scroll bar. The list stays visible while any of the six controls has focus.
    ''' The scroll bar also needs _vsbStato, which PopolaListaProdotti sets.
    ''' </summary>
    Private Sub VisualizzaNascondiListaRicercaProdotto(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles _txtRicercaProdotto.GotFocus, _txtRicercaProdotto.LostFocus, _rdbBarcode.GotFocus, _rdbBarcode.LostFocus, _rdbTitolo.GotFocus, _rdbTitolo.LostFocus, _rdbSottotitolo.GotFocus, _rdbSottotitolo.LostFocus, _lsvProdotti.LostFocus, _vsbProdotti.LostFocus

        Try
            If _txtRicercaProdotto.Focused = True Or _
                _lsvProdotti.Focused = True Or _
                _vsbProdotti.Focused = True Or _
                _rdbBarcode.Focused = True Or _
                _rdbTitolo.Focused = True Or _
                _rdbSottotitolo.Focused = True Then

                _lsvProdotti.Visible = True
                _vsbProdotti.Visible = _vsbStato
            Else
                _lsvProdotti.Visible = False
                _vsbProdotti.Visible = False
                If _rdbBarcode.Checked Then
                    ' Barcode mode joins Barcode and BarcodeUscita with no separator, unlike the
                    ' hyphenated form shown in the list.
                    _txtRicercaProdotto.Text = prodottoSelezionato.Barcode & prodottoSelezionato.BarcodeUscita
                ElseIf _rdbTitolo.Checked Then
                    _txtRicercaProdotto.Text = prodottoSelezionato.Titolo
                ElseIf _rdbSottotitolo.Checked Then
                    _txtRicercaProdotto.Text = prodottoSelezionato.Sottotitolo
                End If
            End If
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Changing mode shows the unfiltered first page. Clearing a non-empty text raises TextChanged,
    ''' which queries with empty filters. An already empty text raises no event, so the query is
    ''' made directly. The handler is bound to CheckedChanged, so it runs for the radio losing the
    ''' check as well as for the one gaining it.
    ''' </summary>
    Private Sub CambioModalitaRicerca(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rdbBarcode.CheckedChanged, _rdbTitolo.CheckedChanged, _rdbSottotitolo.CheckedChanged
        Try
            If _txtRicercaProdotto.Text <> "" Then
                _txtRicercaProdotto.Text = ""
            Else
                PopolaListaProdotti("", "", "", 1, _righeRichieste)
            End If
            _txtRicercaProdotto.Focus()
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the customer search, but only the filter for the active mode is filled. The outcome
    ''' is decided by _numeroRisultatiProdotti, the row count of the returned page.
    ''' </summary>
    Private Sub _txtRicercaProdotto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtRicercaProdotto.TextChanged
        Static preTesto As String = ""

        Try
            If _rdbBarcode.Checked Then
                Call PopolaListaProdotti(_txtRicercaProdotto.Text, "", "", 1, _righeRichieste)
            ElseIf _rdbTitolo.Checked Then
                Call PopolaListaProdotti("", _txtRicercaProdotto.Text, "", 1, _righeRichieste)
            ElseIf _rdbSottotitolo.Checked Then
                Call PopolaListaProdotti("", "", _txtRicercaProdotto.Text, 1, _righeRichieste)
            End If
            Static selezione As Boolean = False
            If _numeroRisultatiProdotti = 1 Then
                If selezione = False Then
                    selezione = True
                    ' Assigning the property updates the labels and may start the delivery search.
                    ' The Text rewrite below raises TextChanged again, and selezione keeps that
                    ' nested call from reselecting.
                    prodottoSelezionato = _matriceProdotti(0)
                    If _rdbBarcode.Checked Then
                        _txtRicercaProdotto.Text = prodottoSelezionato.Barcode & prodottoSelezionato.BarcodeUscita
                    ElseIf _rdbTitolo.Checked Then
                        _txtRicercaProdotto.Text = prodottoSelezionato.Titolo
                    ElseIf _rdbSottotitolo.Checked Then
                        _txtRicercaProdotto.Text = prodottoSelezionato.Sottotitolo
                    End If
                    SendKeys.Send("{END}")
                End If
            ElseIf _numeroRisultatiProdotti = 0 Then
                _txtRicercaProdotto.Text = preTesto
                SendKeys.Send("{END}")
            Else
                ' When _selezioneDaLista is True, the current product is kept even though the text
                ' matches several rows. The flag is cleared at 362, so it affects only this one
                ' change.
                If _selezioneDaLista = False Then
                    prodottoSelezionato = New ProdottoInt
                End If
                selezione = False
            End If
            preTesto = _txtRicercaProdotto.Text
            _selezioneDaLista = False
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _txtRicercaProdotto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtRicercaProdotto.KeyDown
        Try
            ' Down arrow moves focus into the list and selects and focuses its first row, if there
            ' is one.
            If e.KeyCode = Keys.Down Then
                If _lsvProdotti.Items.Count > 0 Then
                    _lsvProdotti.Focus()
                    _lsvProdotti.Items(0).Selected = True
                    _lsvProdotti.Items(0).Focused = True
                End If
            End If
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub PopolaListaProdotti(ByVal filtroBarcode As String, ByVal filtroTitolo As String, ByVal filtroSottotitolo As String, ByVal posizione As Long, ByVal righeRichieste As Long)
        Dim objConn As New SqlConnection
        Dim dt As New DataTable("PRODOTTI")

        _matriceProdotti = Nothing
        _lsvProdotti.Items.Clear()
        _numeroRisultatiProdotti = 0
        Try
            objConn.ConnectionString = getStringConnection(Applicativo.Retail)
            objConn.Open()

            Dim myPar(5) As SqlParameter

            myPar(0) = GetPar__IN("@filtroBarcode", filtroBarcode, SqlDbType.NVarChar, 200)
            myPar(1) = GetPar__IN("@filtroTitolo", filtroTitolo, SqlDbType.NVarChar, 200)
            myPar(2) = GetPar__IN("@filtroSottotitolo", filtroSottotitolo, SqlDbType.NVarChar, 200)
            myPar(3) = GetPar__IN("@posizione", posizione, SqlDbType.BigInt, 0)
            myPar(4) = GetPar__IN("@righeRichieste", righeRichieste, SqlDbType.BigInt, 0)
            myPar(5) = GetPar_OUT("@righe", 0, SqlDbType.BigInt, 0)
            Dim myTrans As System.Data.SqlClient.SqlTransaction = Nothing

            Call FillDataTableBySPInTransazione(objConn, myTrans, "SP_RALRETOR_SELECT_PRODOTTI_EDICOLA", myPar, dt)
            ' Select with no arguments returns every row of the filled table.
            Dim riga() As DataRow = dt.Select
            If riga.Length > 0 Then
                _numeroRisultatiProdotti = riga.Length
                Dim c As DataRow = Nothing
                For Each c In riga
                    Call aggiungiElementoMatriceProdotti(_matriceProdotti)
                    ' Column mapping: 1 CodInforete, 2 Barcode, 3 BarcodeUscita, 4 Titolo, 5
                    ' Sottotitolo, 6 CodiceArticolo. Columns 0 and 7 are only displayed. Titles
                    ' and subtitles are trimmed only on the right.
                    _matriceProdotti(UBound(_matriceProdotti)).CodInforete = Trim(c(1).ToString)
                    _matriceProdotti(UBound(_matriceProdotti)).Barcode = RTrim(c(2).ToString)
                    _matriceProdotti(UBound(_matriceProdotti)).BarcodeUscita = Trim(c(3).ToString)
                    _matriceProdotti(UBound(_matriceProdotti)).Titolo = RTrim(c(4).ToString)
                    _matriceProdotti(UBound(_matriceProdotti)).Sottotitolo = RTrim(c(5).ToString)
                    _matriceProdotti(UBound(_matriceProdotti)).CodiceArticolo = Trim(c(6).ToString)

                    Dim listItem As New ListViewItem
                    listItem.SubItems(0).Text = c(0).ToString
                    listItem.SubItems.Add(c(1).ToString)
                    ' Example: Barcode "12345" with BarcodeUscita "01" shows as "12345-01". The
                    ' array keeps the two parts separate.
                    If Trim(c(3).ToString) <> "" Then
                        listItem.SubItems.Add(Trim(c(2).ToString) & "-" & c(3).ToString)
                    Else
                        listItem.SubItems.Add(Trim(c(2).ToString))
                    End If
                    listItem.SubItems.Add(c(4).ToString)
                    listItem.SubItems.Add(c(5).ToString)
                    listItem.SubItems.Add(c(6).ToString)
                    listItem.SubItems.Add(c(7).ToString)
                    _lsvProdotti.Items.Add(listItem)
                Next
            End If
            ' Held False while the scroll bar's range and value are rewritten, and set True again
            ' only afterwards.
            _vsbProdottiAttiva = False
            With _vsbProdotti
                .Minimum = 1
                ' Maximum is total plus LargeChange, less the page size when larger. Example:
                ' total 120, LargeChange 10, page 20 gives 130 - 20 = 110. Total 15 gives 25 - 20
                ' = 5, and the bar stays hidden because 15 is not above 20.
                .Maximum = myPar(5).Value + .LargeChange
                If .Maximum > _righeRichieste Then
                    .Maximum = .Maximum - _righeRichieste
                End If

                If _lsvProdotti.Visible = True Then
                    ' Shown only when the list is visible and the total exceeds one page.
                    ' _vsbStato stores the same test so the focus handler can restore it later.
                    .Visible = myPar(5).Value > _righeRichieste
                Else
                    .Visible = False
                End If
                _vsbStato = myPar(5).Value > _righeRichieste
                ' A posizione outside Minimum..Maximum makes ScrollBar.Value throw, which ends in
                ' the Catch.
                .Value = posizione
            End With
            _vsbProdottiAttiva = True
            dt.Dispose()
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            ' The error is shown, and Finally still closes the connection.
            Exit Sub
        Finally
            Call DestroyConnection(objConn)
        End Try
    End Sub


End Class
