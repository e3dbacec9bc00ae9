' Event handlers for the order-compiling control, keeping its order pickers, autocomplete lists,
' barcode field and unit combo in step with the shared DataSet _ds. Each order combo stores its
' selected index in _rowOrdini. That value indexes the "ORDINI" table and is read by later
' handlers to find the order code and the supplier. Typing in the customer, supplier-code or
' description field fills a matching list through LoadListBox, and a click or Enter on a list item
' copies it back and hides the list. Handlers that do lookups catch any exception and report it
' through MSG_ERR.
Imports LIBOrdini.MetodiGriglie
Imports LIBOrdini.MetodiVari
Imports LIBOrdini.Funzioni

Imports ElriTor.OLD_FUNCTION
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.Libreria_Impostazioni

Partial Public Class OrdiniCompilazione
    Inherits System.Windows.Forms.UserControl

#Region " VARIABILI "

#End Region

#Region "Controlli"

#End Region

#Region " Gestione Menu Ordini "

    ''' <summary>
    ''' Runs when an order is picked in the insert combo. It reloads the order's articles,
    ''' re-applies the expand/collapse state of the grid rows, redraws the grid and shows the order
    ''' total.
    ''' </summary>
    Private Sub _cmbInsertOrdineSelezionato_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbInsertOrdineSelezionato.SelectedIndexChanged

        Try

            Dim m_fornInterno As Int16 = 0

            ' The combo index is used directly as a row index into "ORDINI", so the combo items
            ' must follow the table's row order. If the selection is cleared to -1, Rows(-1)
            ' throws and the Catch below reports it.
            _rowOrdini = _cmbInsertOrdineSelezionato.SelectedIndex

            CheckIsFornitoreInterno(m_fornInterno)

            _cmbInsertOrdineSelezionato.Text = _cmbInsertOrdineSelezionato.SelectedItem

            ' Called before the visibility pass below, so that pass sees the rows of the newly
            ' chosen order in the grid table.
            LoadArticoliInseritiByCodOrdine(_ds.Tables("ORDINI").Rows(_rowOrdini).Item("CODORDINE").ToString, _gridUltimiArticoli, "ORDINI", _ds, _rowOrdini, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico, _codeVoceCliente)
            ' Another order's rows may just have gone on top of the grid, so the row of an earlier
            ' pick there is dropped rather than kept as an index that now points elsewhere.
            _rowUltArtIns = -1

            ' The expand/collapse pass and the grid redraw run only if the grid table is present
            ' in _ds. The order total further down is written either way.
            If _ds.Tables.Contains(GRIGLIAULTIMIARTICOLI) Then

                Dim m_rowListaArt As Integer = -1
                Dim m_checkCodVoce As Boolean = False
                Dim m_stopRowUltimiArticoli As Boolean
                Dim m_rowUltimiArticoli As Integer

                ' When arriving from the article list, the grid table is scanned from the last row
                ' upward to find the header row that sits above the current list article. That
                ' header is later drawn expanded.
                If Me._isProvByListaArticoli = True Then
                    m_stopRowUltimiArticoli = False

                    For m_rowUltimiArticoli = _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows.Count - 1 To 0 Step -1

                        If m_stopRowUltimiArticoli = False Then

                            If m_checkCodVoce = False Then
                                ' Until a match is found, each row's CODICEVOCE_OR_VOCECLIENTE is
                                ' compared with that of row _rowCurrListaArticoli in the list
                                ' table. On a match, the value is also kept in _codeVoceCliente
                                ' for LoadGridUltimiArticoli.
                                If Not _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m_rowUltimiArticoli).Item("CODICEVOCE_OR_VOCECLIENTE").ToString.Equals(_ds.Tables(LISTAARTICOLI).Rows(_rowCurrListaArticoli).Item("CODICEVOCE_OR_VOCECLIENTE")) Then
                                Else
                                    m_checkCodVoce = True
                                    _codeVoceCliente = _ds.Tables(LISTAARTICOLI).Rows(_rowCurrListaArticoli).Item("CODICEVOCE_OR_VOCECLIENTE")

                                End If
                            Else
                                ' After the match, scanning continues upward from the next row.
                                ' The first row whose BTNVEDI is not empty is a header row; its
                                ' index is kept and the scan stops. If no match or no header is
                                ' found, m_rowListaArt stays -1 and every header is drawn
                                ' collapsed.
                                If Not _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m_rowUltimiArticoli).Item("BTNVEDI").Equals("") Then
                                    m_rowListaArt = m_rowUltimiArticoli
                                    m_stopRowUltimiArticoli = True
                                End If

                            End If

                        End If

                    Next

                End If

                ' For Each gives no index, so this counter tracks the row position used to write
                ' back through Rows(m_rowCorrenteTabella). It must be incremented once per row, at
                ' the end of the loop.
                Dim m_rowCorrenteTabella As Integer = 0

                Dim m_setRowVisible As Boolean = False

                ' attivo evidenziazione

                For Each m_row As DataRow In _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows

                    ' Rows with a BTNVEDI value are headers. Headers of the selected order stay
                    ' visible, showing "-" if expanded or "+" if collapsed. m_setRowVisible
                    ' carries that state forward to the detail rows that follow.
                    If Not m_row.Item("BTNVEDI").ToString.Equals("") And m_row.Item("CODICEORDINE").ToString.Equals(_ds.Tables("ORDINI").Rows(_rowOrdini).Item("CODORDINE").ToString) Then

                        ' Example: rows 0 (header), 1, 2 (details), 3 (header), 4 (detail), all in
                        ' the selected order, with m_rowListaArt = 3. Row 0 shows "+" and rows 1
                        ' and 2 are hidden. Row 3 shows "-" and row 4 is visible.
                        If m_rowListaArt = m_rowCorrenteTabella Then
                            m_setRowVisible = True
                        Else
                            m_setRowVisible = False
                        End If

                        If m_setRowVisible = True Then
                            _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m_rowCorrenteTabella).Item("BTNVEDI") = "-"
                            _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m_rowCorrenteTabella).Item("VISIBLE") = "TRUE"
                        Else
                            _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m_rowCorrenteTabella).Item("BTNVEDI") = "+"
                            _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m_rowCorrenteTabella).Item("VISIBLE") = "TRUE"
                        End If

                    ElseIf Not m_row.Item("BTNVEDI").ToString.Equals("") Then

                        _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m_rowCorrenteTabella).Item("BTNVEDI") = "+"
                        _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m_rowCorrenteTabella).Item("VISIBLE") = "FALSE"

                    ElseIf m_row.Item("CODICEORDINE").ToString.Equals(_ds.Tables("ORDINI").Rows(_rowOrdini).Item("CODORDINE").ToString) Then

                        If m_setRowVisible = True Then
                            _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m_rowCorrenteTabella).Item("VISIBLE") = "TRUE"
                        Else
                            _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m_rowCorrenteTabella).Item("VISIBLE") = "FALSE"
                        End If

                    Else

                        ' Detail rows of other orders are always hidden.
                        _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(m_rowCorrenteTabella).Item("VISIBLE") = "FALSE"
                    End If

                    m_rowCorrenteTabella = m_rowCorrenteTabella + 1

                Next

                ' Redraws the grid from the VISIBLE and BTNVEDI values just written.
                LoadGridUltimiArticoli(_gridUltimiArticoli, "ORDINI", _ds, _codeVoceCliente, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico)
                ' The flag is cleared, so a later pick in this combo no longer expands the header
                ' of the list article.
                _isProvByListaArticoli = False
            End If

            ' The total is computed from the order code of the selected row and shown in the
            ' insert tab's total box.
            Dim m_totOrd As Double = CalculateTotOrdine(_ds.Tables("ORDINI").Rows(_rowOrdini).Item("CODORDINE").ToString, _ds)
            WriteTextValue(_txtInsertTotOrdine, m_totOrd)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Works like the insert combo, but refills the article-list grid instead of setting row
    ''' visibility. It also writes the total to the list tab's box.
    ''' </summary>
    Private Sub _cmbListaOrdineSelezionato_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbListaOrdineSelezionato.SelectedIndexChanged
        Try
            _rowOrdini = _cmbListaOrdineSelezionato.SelectedIndex

            _cmbListaOrdineSelezionato.Text = _cmbListaOrdineSelezionato.SelectedItem

            LoadArticoliInseritiByCodOrdine(_ds.Tables("ORDINI").Rows(_rowOrdini).Item("CODORDINE").ToString, _gridUltimiArticoli, "ORDINI", _ds, _rowOrdini, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico, _codeVoceCliente)

            If _ds.Tables.Contains(GRIGLIAULTIMIARTICOLI) Then
                ' Refills the article-list grid for the selected order, and only if the grid table
                ' is present in _ds.
                FillGridListaArticoli(_gridLista, "ORDINI", _rowOrdini, _ds, _TablesAlreadyAddedGridListaArticoli)
            End If

            Dim m_totOrd As Double = CalculateTotOrdine(_ds.Tables("ORDINI").Rows(_rowOrdini).Item("CODORDINE").ToString, _ds)
            WriteTextValue(_txtListaTotOrdine, m_totOrd)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Works like the other order combos, but recalculates the totals view for the selected order
    ''' and writes the total to the totals tab.
    ''' </summary>
    Private Sub _cmbTotaliOrdineSelezionato_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbTotaliOrdineSelezionato.SelectedIndexChanged
        Try
            _rowOrdini = _cmbTotaliOrdineSelezionato.SelectedIndex

            _cmbTotaliOrdineSelezionato.Text = _cmbTotaliOrdineSelezionato.SelectedItem

            LoadArticoliInseritiByCodOrdine(_ds.Tables("ORDINI").Rows(_rowOrdini).Item("CODORDINE").ToString, _gridUltimiArticoli, "ORDINI", _ds, _rowOrdini, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico, _codeVoceCliente)

            If _ds.Tables.Contains(GRIGLIAULTIMIARTICOLI) Then
                CalcoloTotali(_rowOrdini, "ORDINI")
            End If

            Dim m_totOrd As Double = CalculateTotOrdine(_ds.Tables("ORDINI").Rows(_rowOrdini).Item("CODORDINE").ToString, _ds)
            WriteTextValue(_txtTotaliTotOrdine, m_totOrd)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

#End Region

#Region " Gestione ListBox "

    Private Sub _lstClienti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstClienti.Click

        Try

            ' SelectedIndex is -1 when the click lands on no item, and then nothing is copied.
            If _lstClienti.SelectedIndex > -1 Then
                _cmbClienti.Text = _lstClienti.Items(_lstClienti.SelectedIndex).ToString
                _lstClienti.Visible = False
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub _lstCodiceArtForn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstCodiceArtForn.Click

        Try
            Dim m_fornInterno As Int16 = 0

            If _lstCodiceArtForn.SelectedIndex > -1 Then
                Dim m_CodArtForn As String = _lstCodiceArtForn.Items(_lstCodiceArtForn.SelectedIndex).ToString
                ' The supplier is taken from the order at _rowOrdini, so an order must already be
                ' selected. Otherwise the row lookup throws and is reported.
                Dim m_CodFornitore As String = _ds.Tables("ORDINI").Rows(_rowOrdini).Item("DENOMINAZIONEFORNITORE").ToString

                ' The lookup uses the chosen supplier article code together with the supplier of
                ' the current order.
                ExtractArticoloByCodArtFornitore(Me, m_CodArtForn, m_CodFornitore, _codArticle, TAB_NAME_COMPILAZIONE)

                Select Case m_fornInterno
                    Case 0
                        WriteTextValue(_txtCodArtForn, m_CodArtForn)
                End Select

                _lstCodiceArtForn.Visible = False

            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub _lstDenominazioneArticolo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstDenominazioneArticolo.Click

        Try
            Dim m_fornInterno As Int16 = 0

            If _lstDenominazioneArticolo.SelectedIndex > -1 Then
                Dim m_descrizioneArticolo As String = _lstDenominazioneArticolo.Items(_lstDenominazioneArticolo.SelectedIndex).ToString
                Dim m_CodFornitore As String = _ds.Tables("ORDINI").Rows(_rowOrdini).Item("DENOMINAZIONEFORNITORE").ToString
                ' The same steps as the supplier-code list, but the lookup is by article
                ' description.
                ExtractArticoloByDenominazione(Me, m_descrizioneArticolo, m_CodFornitore, _codArticle, TAB_NAME_COMPILAZIONE)

                Select Case m_fornInterno
                    Case 0
                        WriteTextValue(_txtDenArticolo, m_descrizioneArticolo)
                End Select

                _lstDenominazioneArticolo.Visible = False

            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub _cmbClienti_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _cmbClienti.KeyUp

        Try

            ' Each key release rebuilds the customer suggestions from what has been typed so far.
            ' The key arguments, the insert order combo and the current order row are passed
            ' along.
            LoadListBox(_lstClienti, _cmbClienti, _cmbInsertOrdineSelezionato, NOMETABELLACLIENTIBYPREFIX, e, _ds, _rowOrdini, TAB_NAME_COMPILAZIONE, Me)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub _txtCodArtForn_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtCodArtForn.KeyUp

        Try

            ' The same suggestion refresh, but for supplier article codes.
            LoadListBox(_lstCodiceArtForn, _txtCodArtForn, _cmbInsertOrdineSelezionato, NOMETABELLAARTFORNBYPREFIX, e, _ds, _rowOrdini, TAB_NAME_COMPILAZIONE, Me)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub _txtDenArticolo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtDenArticolo.KeyUp

        Try

            ' The same suggestion refresh, but for article descriptions.
            LoadListBox(_lstDenominazioneArticolo, _txtDenArticolo, _cmbInsertOrdineSelezionato, NOMETABELLADENARTBYPREFIX, e, _ds, _rowOrdini, TAB_NAME_COMPILAZIONE, Me)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub _lstCodiceArtForn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _lstCodiceArtForn.KeyDown

        Try
            ' Enter on a highlighted item behaves like a click on it.
            If e.KeyCode = Keys.Enter Then
                If _lstCodiceArtForn.SelectedIndex > -1 Then
                    Dim m_fornInterno As Int16 = 0
                    Dim m_CodArtForn As String = _lstCodiceArtForn.Items(_lstCodiceArtForn.SelectedIndex).ToString
                    Dim m_CodFornitore As String = _ds.Tables("ORDINI").Rows(_rowOrdini).Item("DENOMINAZIONEFORNITORE").ToString

                    ExtractArticoloByCodArtFornitore(Me, m_CodArtForn, m_CodFornitore, _codArticle, TAB_NAME_COMPILAZIONE)

                    Select Case m_fornInterno
                        Case 0
                            WriteTextValue(_txtCodArtForn, m_CodArtForn)
                    End Select

                    _lstCodiceArtForn.Visible = False

                End If
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub _lstClienti_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _lstClienti.KeyDown

        Try
            ' Enter copies the highlighted customer into the combo, as a click does.
            If e.KeyCode = Keys.Enter Then
                If _lstClienti.SelectedIndex > -1 Then
                    _cmbClienti.Text = _lstClienti.Items(_lstClienti.SelectedIndex).ToString
                    _lstClienti.Visible = False
                End If
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub _lstDenominazioneArticolo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _lstDenominazioneArticolo.KeyDown

        Try
            If e.KeyCode = Keys.Enter Then
                If _lstDenominazioneArticolo.SelectedIndex > -1 Then
                    Dim m_fornInterno As Int16 = 0
                    ' Despite its name, this variable holds the chosen article description, which
                    ' is both looked up and written back to the description box.
                    Dim m_CodArtForn As String = _lstDenominazioneArticolo.Items(_lstDenominazioneArticolo.SelectedIndex).ToString
                    Dim m_CodFornitore As String = _ds.Tables("ORDINI").Rows(_rowOrdini).Item("DENOMINAZIONEFORNITORE").ToString

                    ExtractArticoloByDenominazione(Me, m_CodArtForn, m_CodFornitore, _codArticle, TAB_NAME_COMPILAZIONE)

                    Select Case m_fornInterno
                        Case 0
                            WriteTextValue(_txtDenArticolo, m_CodArtForn)
                    End Select

                    _lstDenominazioneArticolo.Visible = False

                End If
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub _txtCodArtForn_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtCodArtForn.LostFocus
        ' The list is hidden unless focus moved into the list itself. Otherwise it would disappear
        ' before a click on one of its items could register.
        If Not _lstCodiceArtForn.ContainsFocus Then
            _lstCodiceArtForn.Visible = False
        End If
    End Sub

    Private Sub _txtDenArticolo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDenArticolo.LostFocus
        If Not _lstDenominazioneArticolo.ContainsFocus Then
            _lstDenominazioneArticolo.Visible = False
        End If
    End Sub

    Private Sub _cmbClienti_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbClienti.LostFocus
        ' The same rule for the customer combo and its list.
        If Not _lstClienti.ContainsFocus Then
            _lstClienti.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Once focus leaves a suggestion list, the list hides itself.
    ''' </summary>
    Private Sub lstDenominazioneArticolo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstDenominazioneArticolo.LostFocus
        _lstDenominazioneArticolo.Visible = False
    End Sub

    Private Sub lstClienti_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstClienti.LostFocus
        _lstClienti.Visible = False
    End Sub

    Private Sub lstCodiceArtForn_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstCodiceArtForn.LostFocus
        _lstCodiceArtForn.Visible = False
    End Sub

#End Region

    Private Sub _txtBarcodeArticolo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtBarcodeArticolo.KeyDown
        Try
            ' The barcode lookup needs an order picked in the insert combo, and takes the
            ' supplier from that order.
            If e.KeyCode = Keys.Enter And Not (_cmbInsertOrdineSelezionato.SelectedIndex = -1) Then
                ' The supplier here comes from the combo's current index rather than from
                ' _rowOrdini.
                Dim m_CodFornitore As String = _ds.Tables("ORDINI").Rows(_cmbInsertOrdineSelezionato.SelectedIndex).Item("DENOMINAZIONEFORNITORE").ToString
                ' The typed barcode text is passed as is, together with the supplier and the
                ' current article code.
                ExtractArticoloByBarcode(Me, _txtBarcodeArticolo.Text, m_CodFornitore, _codArticle, TAB_NAME_COMPILAZIONE)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub _cmbUnita_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbUnita.SelectedIndexChanged
        Try
            ' A _rowOrdini of -1 means no order is chosen, so there is no row to read the price
            ' from and nothing is recalculated.
            If _rowOrdini <> -1 Then
                Dim m_przAcq As Double = CalcolaPrezzoUnitarioInUdmRiordino(_codArticle, _ds.Tables("ORDINI"), _rowOrdini, _cmbUnita) 'ottengo il prezzo unitario in udmriordino
                WriteTextValue(_txtPrzAcq, m_przAcq)
                _txtQta.ResetText() 'la qta non è più congruente con l'udm quindi la resetto
                Clear(_txtQta, False) 'tolgo i colori dalla textbox della qta
                LoadFornitoreVantaggioso() ' aggiorno il forn e il prz merce al fornitore più vantaggioso
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
End Class
