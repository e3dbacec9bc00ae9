' Event handlers for the receiving tab of OrdiniRicezione: they react to typing, clicks and keys
' in the article and client fields, their pop-up list boxes, the two article grids and three order
' combos. The combos write _rowOrdini, the index into the ORDINI_SPEDITI rows, and almost every
' other handler reads the supplier or order code from that row, so an order must be selected
' first. The grid mouse-up handlers set _rowUltArtIns, _rowCurrListaArticoli and
' _isProvByListaArticoli, which the quantity handler and the insert combo read later. Each pop-up
' list follows one pattern: KeyUp fills it, a click or Enter copies the chosen item and hides it,
' and LostFocus hides it. Handlers that have a Try pass exceptions to MSG_ERR through TraceErr.
Imports ElriTor

Partial Public Class OrdiniRicezione
    Inherits UserControl

    ''' <summary>
    ''' Any change to the article description reloads the unit and client combos from _codArticle
    ''' and _ds. It then sets the client text to the result of Funzioni.FindClienteFittizio, so a
    ''' client chosen earlier is replaced each time the description changes.
    ''' </summary>
    Private Sub _txtDenArticolo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtDenArticolo.TextChanged
        Try
            MetodiVari.LoadComboUnita(_cmbUnita, _codArticle, _ds)
            MetodiVari.LoadComboClienti(_cmbClienti, _txtDenArticolo, _codArticle, _ds)
            ' The client text is set only after LoadComboClienti has refilled the combo, so the
            ' value is applied to the new list.
            _cmbClienti.Text = Funzioni.FindClienteFittizio
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the quantity still to settle and the total price from the typed quantity. Both
    ''' outputs are written only when the quantity is not empty, the tab passes the numeric check
    ''' and a purchase price is present. Otherwise they keep their old values, except in the
    ''' empty-quantity case below.
    ''' </summary>
    Private Sub _txtQta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtQta.TextChanged
        Dim CodiceVoce As String
        Dim QtaDaSaldare As Double
        Dim PrezzoTotInUdmRiordino As Double

        Try
            If Not _txtQta.Text.Equals("") Then

                ' The calculation goes ahead only when CheckIsNotNumeric, given the tab name, the
                ' tab page and this control, returns False.
                If Not Funzioni.CheckIsNotNumeric(TAB_NAME_RICEZIONE, _tabRicezione, Me) Then
                    If Not _txtPrzAcq.Text.Equals("") Then

                        CodiceVoce = ""
                        ' -1 means no row from the last-articles grid is selected, and an empty
                        ' item code is passed in that case. A line picked in the article list is
                        ' looked up by its own row, the one Modifica writes.
                        If _isProvByListaArticoli Then _rowUltArtIns = MetodiGriglie.RigaUltimiArticoli(_ds, _rowCurrListaArticoli)
                        If _rowUltArtIns > -1 Then
                            CodiceVoce = _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(_rowUltArtIns)("CODICEVOCE_OR_VOCECLIENTE").ToString
                        Else
                            CodiceVoce = ""
                        End If
                        ' The quantity goes through MettiVirgola before both lookups. The item
                        ' code may be empty when no row of the last-articles grid applies.
                        QtaDaSaldare = Funzioni.FindQuantitaDaSaldare(CodiceVoce, Funzioni.MettiVirgola(_txtQta.Text), "ORDINI_SPEDITI")
                        OLD_FUNCTION.WriteTextValue(_txtQtaDaSaldare, QtaDaSaldare)
                        ' The supplier name comes from the current order row _rowOrdini. The
                        ' purchase price is read with Double.Parse on the raw text rather than
                        ' through MettiVirgola, so it follows the current culture, and text that
                        ' does not parse throws into the Catch below.
                        PrezzoTotInUdmRiordino = Funzioni.FindPrezzoTotaleInUdmRiordino(_codArticle, _ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("DENOMINAZIONEFORNITORE").ToString, _cmbUnita.Text, Double.Parse(_txtPrzAcq.Text), Funzioni.MettiVirgola(_txtQta.Text))
                        OLD_FUNCTION.WriteTextValue(_txtPrzTot, PrezzoTotInUdmRiordino)
                    End If
                End If

            Else
                ' Clearing the quantity empties only the total. The quantity-to-settle field keeps
                ' its last value.
                _txtPrzTot.Text = ""
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Mouse-up on the last-articles grid hands the click to MetodiGriglie with the order table,
    ''' the dataset, the already-added table list and the insert and cancel buttons, which are
    ''' looked up by key in the parent's controls. It also passes _rowUltArtIns, the row index the
    ''' quantity handler reads.
    ''' </summary>
    Private Sub _gridUltimiArticoli_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridUltimiArticoli.MouseUp
        Dim btn As Button
        Dim DtsCmpFilterBtn As Button
        Try
            ' Clearing the flag here stops the next quantity edit from replacing _rowUltArtIns
            ' with the row looked up from the article-list selection.
            _isProvByListaArticoli = False

            btn = CType(Parent.Controls(BOTTONE_INSERISCI), Button)
            DtsCmpFilterBtn = CType(Parent.Controls(BOTTONE_CANCELLA), Button)

            MetodiGriglie.GestMouseUpOnGridUltimiArticoli(_gridUltimiArticoli, e, "ORDINI_SPEDITI", _ds, _codeVoceCliente, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico, _codArticle, Me, TAB_NAME_RICEZIONE, btn, DtsCmpFilterBtn, _rowUltArtIns)

            ' per cancellare il testo presente all'interno quando si seleziona un articolo nella griglia
            Clear(_txtQta, False)
            ' Selecting all means the next keystroke replaces whatever Clear left in the quantity
            ' field.
            _txtQta.SelectAll()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Mouse-up on the article-list grid passes _rowCurrListaArticoli and _isProvByListaArticoli
    ''' along. These are the two values that the quantity handler and the insert-order combo read
    ''' afterwards. Unlike the last-articles handler, this one does not reset the flag itself.
    ''' </summary>
    Private Sub _gridLista_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridLista.MouseUp
        Dim Button As Button
        Dim DtsCmpFilterBtn As Button
        Try
            Button = CType(Parent.Controls(BOTTONE_INSERISCI), Button)
            DtsCmpFilterBtn = CType(Parent.Controls(BOTTONE_CANCELLA), Button)

            MetodiGriglie.GestMouseUpOnGridListaArticoli(_gridLista, e, "ORDINI_SPEDITI", _ds, _codeVoceCliente, _TablesAlreadyAddedGridListaArticoli, _isProvByOrdineAutomatico, _codArticle, Me, TAB_NAME_RICEZIONE, Button, DtsCmpFilterBtn, _rowCurrListaArticoli, _isProvByListaArticoli)

            ' per cancellare il testo presente all'interno quando si seleziona un articolo nella griglia
            Clear(_txtQta, False)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Selecting an order on the insert tab loads that order's articles into the last-articles
    ''' grid. It then rewrites each grid row's BTNVEDI and VISIBLE columns so only the selected
    ''' order's header rows show, reloads the grid, and finally shows the order total.
    ''' </summary>
    Private Sub _cmbInsertOrdineSelezionato_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbInsertOrdineSelezionato.SelectedIndexChanged
        Dim i As Integer
        Dim y As Integer
        Dim trovato As Boolean
        Dim intestazioneTrovata As Boolean
        Dim flagFornInt As Short = 0
        Dim row As DataRow
        Dim totOrd As Double

        Try

            ' The combo index is used directly as a row of ORDINI_SPEDITI, so the combo items must
            ' be in the same order as the table rows. An index of -1 makes Rows(-1) throw into the
            ' Catch.
            _rowOrdini = _cmbInsertOrdineSelezionato.SelectedIndex

            ' CheckIsFornitoreInterno runs against the new _rowOrdini before the grid is reloaded.
            Me.CheckIsFornitoreInterno(flagFornInt)

            _cmbInsertOrdineSelezionato.Text = _cmbInsertOrdineSelezionato.SelectedItem


            MetodiGriglie.LoadArticoliInseritiByCodOrdine(_ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("CODORDINE").ToString, _gridUltimiArticoli, "ORDINI_SPEDITI", _ds, _rowOrdini, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico, _codeVoceCliente)
            ' Another order's rows may just have gone on top of the grid, so the row of an earlier
            ' pick there is dropped rather than kept as an index that now points elsewhere.
            _rowUltArtIns = -1


            If _ds.Tables.Contains(GRIGLIAULTIMIARTICOLI) Then

                ' y holds the grid row of the header to show expanded. -1 means none, and it can
                ' never equal the 0-based counter in the second pass.
                y = -1
                trovato = False

                ' This runs only when the current article came from the article list. It walks the
                ' grid from the last row up until it finds a row whose item code matches the
                ' picked list row, then keeps climbing to the first row above with a non-empty
                ' BTNVEDI, which is that item's header. Example: rows 0 header, 1 item A, 2
                ' header, 3 item B, 4 item A, with A picked. Row 4 matches, row 3 has an empty
                ' BTNVEDI, row 2 is a header, so y = 2. With no match, or no header above the
                ' match, y stays -1.
                If _isProvByListaArticoli Then
                    ' per non perdere il riferimento al primo articolo della lista articoli con stesso codice articolo del fornitore

                    intestazioneTrovata = False
                    i = (_ds.Tables(GRIGLIAULTIMIARTICOLI).Rows.Count - 1)
                    While intestazioneTrovata = False And i >= 0

                        If (trovato = False) Then
                            If (_ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(i).Item("CODICEVOCE_OR_VOCECLIENTE").ToString.Equals(_ds.Tables(LISTAARTICOLI).Rows(_rowCurrListaArticoli)("CODICEVOCE_OR_VOCECLIENTE"))) Then
                                trovato = True
                                ' The picked item code becomes _codeVoceCliente, which
                                ' LoadGridUltimiArticoli receives below.
                                _codeVoceCliente = CStr(_ds.Tables(LISTAARTICOLI).Rows(_rowCurrListaArticoli)("CODICEVOCE_OR_VOCECLIENTE"))
                            End If
                        Else
                            If Not _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(i).Item("BTNVEDI").Equals("") Then
                                y = i
                                intestazioneTrovata = True
                            End If
                        End If
                        i = i - 1

                    End While
                End If


                ' Second pass. Headers of the selected order stay visible, shown "-" only when
                ' they are row y and "+" otherwise. Headers of other orders get "+" and are
                ' hidden. Items of the selected order are visible only while trovato holds True
                ' from the last selected-order header met, and items of other orders are hidden.
                ' Example with y = 2 and order X: rows 0 header X ("+", shown), 1 item X (hidden),
                ' 2 header X ("-", shown), 3 item X (shown), 4 header Y (hidden), 5 item Y
                ' (hidden). With y = -1, every header of the order is "+" and all its items are
                ' hidden.
                i = 0
                trovato = False
                ' i is advanced by hand alongside For Each, so Rows(i) is the same row as row.
                For Each row In _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows
                    If (Not row.Item("BTNVEDI").ToString.Equals("") And row.Item("CODICEORDINE").ToString.Equals(_ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini).Item("CODORDINE").ToString)) Then

                        If (y = i) Then
                            trovato = True
                        Else
                            trovato = False
                        End If

                        If trovato Then
                            _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(i)("BTNVEDI") = "-"
                            _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(i)("VISIBLE") = "TRUE"
                        Else
                            _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(i)("BTNVEDI") = "+"
                            _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(i)("VISIBLE") = "TRUE"
                        End If
                    ElseIf (Not row.Item("BTNVEDI").ToString.Equals("")) Then
                        _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(i)("BTNVEDI") = "+"
                        _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(i)("VISIBLE") = "FALSE"
                    ElseIf (row.Item("CODICEORDINE").ToString.Equals(_ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini).Item("CODORDINE").ToString)) Then
                        If trovato Then
                            _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(i)("VISIBLE") = "TRUE"
                        Else
                            _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(i)("VISIBLE") = "FALSE"
                        End If
                    Else
                        _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(i)("VISIBLE") = "FALSE"
                    End If
                    i = i + 1
                Next

                ' The grid is reloaded only after every row's flags are written, so it shows the
                ' expansion just computed.
                MetodiGriglie.LoadGridUltimiArticoli(_gridUltimiArticoli, "ORDINI_SPEDITI", _ds, _codeVoceCliente, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico)

                ' The flag is cleared so the list-based expansion applies to this one selection.
                ' It stays set when the grid table does not exist.
                _isProvByListaArticoli = False
            End If


            ' calcolo del totale ordine

            totOrd = Funzioni.CalculateTotOrdine(_ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("CODORDINE").ToString, _ds)
            ' The total is computed from the order code on every selection, whether or not the
            ' grid table exists.
            OLD_FUNCTION.WriteTextValue(_txtInsertTotOrdine, totOrd)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Selecting an order on the list tab repoints _rowOrdini, reloads the last-articles grid for
    ''' that order and, when the grid table exists, fills the article-list grid with the order's
    ''' lines. It does no expand or collapse work.
    ''' </summary>
    Private Sub _cmbListaOrdineSelezionato_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbListaOrdineSelezionato.SelectedIndexChanged
        Dim totOrd As Double

        Try
            _rowOrdini = _cmbListaOrdineSelezionato.SelectedIndex
            _cmbListaOrdineSelezionato.Text = _cmbListaOrdineSelezionato.SelectedItem


            ' The last-articles grid is reloaded for the new order first, and the Contains check
            ' that follows then decides whether the list grid is filled.
            MetodiGriglie.LoadArticoliInseritiByCodOrdine(_ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("CODORDINE").ToString, _gridUltimiArticoli, "ORDINI_SPEDITI", _ds, _rowOrdini, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico, _codeVoceCliente)


            If _ds.Tables.Contains(GRIGLIAULTIMIARTICOLI) Then

                ' Carico la lista degli articoli che forma l'ordine precedentemente selezionato
                MetodiGriglie.FillGridListaArticoli(_gridLista, "ORDINI_SPEDITI", _rowOrdini, _ds, _TablesAlreadyAddedGridListaArticoli)
            End If


            ' calcolo del totale ordine

            totOrd = Funzioni.CalculateTotOrdine(_ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("CODORDINE").ToString, _ds)

            ' The total shown comes from the order code of the newly selected row.
            OLD_FUNCTION.WriteTextValue(_txtListaTotOrdine, totOrd)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Selecting an order on the totals tab repoints _rowOrdini, reloads the last-articles grid and
    ''' reruns CalcoloTotali for that row. All three order combos overwrite the same _rowOrdini, so
    ''' the combo changed last decides which order every other handler uses.
    ''' </summary>
    Private Sub _cmbTotaliOrdineSelezionato_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbTotaliOrdineSelezionato.SelectedIndexChanged
        Dim totOrd As Double

        Try
            _rowOrdini = _cmbTotaliOrdineSelezionato.SelectedIndex
            _cmbTotaliOrdineSelezionato.Text = _cmbTotaliOrdineSelezionato.SelectedItem


            MetodiGriglie.LoadArticoliInseritiByCodOrdine(_ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("CODORDINE").ToString, _gridUltimiArticoli, "ORDINI_SPEDITI", _ds, _rowOrdini, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico, _codeVoceCliente)


            If _ds.Tables.Contains(GRIGLIAULTIMIARTICOLI) Then

                ' ricalcolo dei totali dell'ordine selezionato
                CalcoloTotali(_rowOrdini, "ORDINI_SPEDITI")
            End If

            totOrd = Funzioni.CalculateTotOrdine(_ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("CODORDINE").ToString, _ds)

            OLD_FUNCTION.WriteTextValue(_txtTotaliTotOrdine, totOrd)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' A click that selects nothing leaves the list open and the client text unchanged. Otherwise
    ''' the item text goes into the client combo and the list closes.
    ''' </summary>
    Private Sub _lstClienti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstClienti.Click
        Try
            If (_lstClienti.SelectedIndex > -1) Then
                _cmbClienti.Text = _lstClienti.Items(_lstClienti.SelectedIndex).ToString()
                _lstClienti.Visible = False
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' A click on a supplier article code runs the extraction for that code and for the supplier of
    ''' the current order row, writes the code back into the text field and hides the list.
    ''' </summary>
    Private Sub _lstCodiceArtForn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstCodiceArtForn.Click
        Dim ris As Short
        Dim Denominazione As String
        Dim CodForn As String
        Try
            ris = 0
            If (_lstCodiceArtForn.SelectedIndex > -1) Then
                Denominazione = _lstCodiceArtForn.Items(_lstCodiceArtForn.SelectedIndex).ToString()
                CodForn = _ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("DENOMINAZIONEFORNITORE").ToString
                ' The flag is raised before ExtractArticoloByCodArtFornitore runs, so the
                ' extraction already sees it set.
                FLAG_VERIFICA_ARTICOLO = True

                MetodiVari.ExtractArticoloByCodArtFornitore(Me, Denominazione, CodForn, _codArticle, TAB_NAME_RICEZIONE)

                Select Case ris

                    Case 0
                        OLD_FUNCTION.WriteTextValue(_txtCodArtForn, Denominazione)
                End Select
                _lstCodiceArtForn.Visible = False
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence as the supplier-code click, but the description is used to look up the article
    ''' and is written back into _txtDenArticolo.
    ''' </summary>
    Private Sub _lstDenominazioneArticolo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstDenominazioneArticolo.Click
        Dim ris As Short
        Dim Denominazione As String
        Dim CodForn As String
        Try
            ris = 0
            If (_lstDenominazioneArticolo.SelectedIndex > -1) Then
                Denominazione = _lstDenominazioneArticolo.Items(_lstDenominazioneArticolo.SelectedIndex).ToString()
                CodForn = _ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("DENOMINAZIONEFORNITORE").ToString
                FLAG_VERIFICA_ARTICOLO = True

                MetodiVari.ExtractArticoloByDenominazione(Me, Denominazione, CodForn, _codArticle, TAB_NAME_RICEZIONE)

                Select Case ris

                    Case 0

                        OLD_FUNCTION.WriteTextValue(_txtDenArticolo, Denominazione)

                End Select
                _lstDenominazioneArticolo.Visible = False
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Each key release refills the client list through LoadListBox. The call gets the table-name
    ''' constant for client lookup by prefix, the insert-order combo and _rowOrdini, just as the two
    ''' article text fields below do with their own table names.
    ''' </summary>
    Private Sub _cmbClienti_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _cmbClienti.KeyUp
        Try
            MetodiVari.LoadListBox(_lstClienti, _cmbClienti, _cmbInsertOrdineSelezionato, NOMETABELLACLIENTIBYPREFIX, e, _ds, _rowOrdini, TAB_NAME_RICEZIONE, Me)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Refills the supplier article-code list on each key release in the code field.
    ''' </summary>
    Private Sub _txtCodArtForn_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtCodArtForn.KeyUp
        Try
            MetodiVari.LoadListBox(_lstCodiceArtForn, _txtCodArtForn, _cmbInsertOrdineSelezionato, NOMETABELLAARTFORNBYPREFIX, e, _ds, _rowOrdini, TAB_NAME_RICEZIONE, Me)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Refills the article-description list on each key release in the description field.
    ''' </summary>
    Private Sub _txtDenArticolo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtDenArticolo.KeyUp
        Try
            MetodiVari.LoadListBox(_lstDenominazioneArticolo, _txtDenArticolo, _cmbInsertOrdineSelezionato, NOMETABELLADENARTBYPREFIX, e, _ds, _rowOrdini, TAB_NAME_RICEZIONE, Me)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' The Enter key repeats the click handler's steps for the supplier-code list, so a code can be
    ''' chosen from the keyboard. Other keys are ignored.
    ''' </summary>
    Private Sub _lstCodiceArtForn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _lstCodiceArtForn.KeyDown
        Dim ris As Short
        Dim Denominazione As String
        Dim CodForn As String

        Try
            If (e.KeyCode = Keys.Enter) Then
                If (_lstCodiceArtForn.SelectedIndex > -1) Then
                    ris = 0
                    Denominazione = _lstCodiceArtForn.Items(_lstCodiceArtForn.SelectedIndex).ToString()
                    CodForn = _ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("DENOMINAZIONEFORNITORE").ToString
                    FLAG_VERIFICA_ARTICOLO = True

                    MetodiVari.ExtractArticoloByCodArtFornitore(Me, Denominazione, CodForn, _codArticle, TAB_NAME_RICEZIONE)

                    Select Case ris

                        Case 0

                            OLD_FUNCTION.WriteTextValue(_txtCodArtForn, Denominazione)

                    End Select
                    _lstCodiceArtForn.Visible = False
                End If
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Enter in the client list copies the selected client into the combo and closes the list, as a
    ''' click does.
    ''' </summary>
    Private Sub _lstClienti_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _lstClienti.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                If (_lstClienti.SelectedIndex > -1) Then
                    _cmbClienti.Text = _lstClienti.Items(_lstClienti.SelectedIndex).ToString()
                    _lstClienti.Visible = False
                End If
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Enter in the description list repeats the description click handler.
    ''' </summary>
    Private Sub _lstDenominazioneArticolo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _lstDenominazioneArticolo.KeyDown
        Dim ris As Short
        Dim Denominazione As String
        Dim CodForn As String
        Try
            If e.KeyCode = Keys.Enter Then
                If (_lstDenominazioneArticolo.SelectedIndex > -1) Then
                    ris = 0
                    Denominazione = _lstDenominazioneArticolo.Items(_lstDenominazioneArticolo.SelectedIndex).ToString()
                    CodForn = _ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("DENOMINAZIONEFORNITORE").ToString
                    FLAG_VERIFICA_ARTICOLO = True

                    MetodiVari.ExtractArticoloByDenominazione(Me, Denominazione, CodForn, _codArticle, TAB_NAME_RICEZIONE)

                    Select Case ris

                        Case 0

                            OLD_FUNCTION.WriteTextValue(_txtDenArticolo, Denominazione)

                    End Select
                    _lstDenominazioneArticolo.Visible = False
                End If
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' The list stays open when focus moves from the text box into the list itself, so it can still
    ''' be reached with the mouse or the keyboard.
    ''' </summary>
    Private Sub _txtCodArtForn_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtCodArtForn.LostFocus
        If Not _lstCodiceArtForn.ContainsFocus Then
            _lstCodiceArtForn.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps the description list open only when focus has moved into it.
    ''' </summary>
    Private Sub _txtDenArticolo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDenArticolo.LostFocus
        If Not _lstDenominazioneArticolo.ContainsFocus Then
            _lstDenominazioneArticolo.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps the client list open only when focus has moved into it.
    ''' </summary>
    Private Sub _cmbClienti_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbClienti.LostFocus
        If Not _lstClienti.ContainsFocus Then
            _lstClienti.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The list hides as soon as it loses focus, even when focus goes back to its own text box, so
    ''' it closes once focus has left both.
    ''' </summary>
    Private Sub lstDenominazioneArticolo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstDenominazioneArticolo.LostFocus
        _lstDenominazioneArticolo.Visible = False
    End Sub

    ''' <summary>
    ''' The client list closes whenever it loses focus.
    ''' </summary>
    Private Sub lstClienti_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstClienti.LostFocus
        _lstClienti.Visible = False
    End Sub

    ''' <summary>
    ''' The supplier-code list closes whenever it loses focus.
    ''' </summary>
    Private Sub lstCodiceArtForn_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstCodiceArtForn.LostFocus
        _lstCodiceArtForn.Visible = False
    End Sub

End Class
