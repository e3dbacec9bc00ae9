' Handles the events of the OrdiniDaSaldare user control for entering lines against an order to be
' settled. Typing in the client, supplier article code and article name boxes refills a pop-up
' list box, and a click or Enter on that list writes the choice back and hides the list. Three
' order combos each set the shared _rowOrdini row of the ORDINI_DA_SALDARE table in _ds, reload
' the last-inserted articles and show that order's total. The quantity box and the list handlers
' then read the supplier from that row, so an order has to be chosen first. Clicks on the two
' article grids set which line is current, and the quantity handler uses it to get the owed
' quantity and the total price.
Imports System
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports ElriTor
Imports Microsoft.VisualBasic
Imports Microsoft.Office.Interop


Partial Public Class OrdiniDaSaldare
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Runs on every change of the article name, so each keystroke or written value reloads the
    ''' unit and client combos for the current _codArticle.
    ''' </summary>
    Private Sub _txtDenArticolo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDenArticolo.TextChanged
        Try

            LoadComboUnita(_cmbUnita, _codArticle, _ds)
            LoadComboClienti(_cmbClienti, _txtDenArticolo, _codArticle, _ds)
            ' Set after LoadComboClienti, so the value from FindClienteFittizio replaces whatever
            ' the reload left in the client combo.
            _cmbClienti.Text = FindClienteFittizio()

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Recomputes the owed quantity and the total price each time the quantity changes. Both
    ''' results depend on the current order row (_rowOrdini) and on the grid line last picked.
    ''' </summary>
    Private Sub _txtQta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtQta.TextChanged

        Dim _codArt As String
        Dim _prezzoTotaleInUdmRiordino As Double
        Dim _qtaDaSaldare As Double

        Try

            If _txtQta.Text <> "" Then

                ' With a quantity but no purchase price nothing is recalculated, and both result
                ' boxes keep their previous values.
                If Not CheckIsNotNumeric(TAB_NAME_RICEZIONE, _tabDaSaldare, Me) And _txtPrzAcq.Text <> "" Then

                    _codArt = ""
                    ' _rowUltArtIns is -1 when no row of the last-inserted grid is selected. The
                    ' owed quantity is then looked up with an empty code. A line picked in the
                    ' article list is looked up by its own row, the one Modifica writes.
                    If _isProvByListaArticoli Then _rowUltArtIns = MetodiGriglie.RigaUltimiArticoli(_ds, _rowCurrListaArticoli)
                    If _rowUltArtIns > -1 Then
                        _codArt = _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(_rowUltArtIns)("CODICEVOCE_OR_VOCECLIENTE").ToString
                    Else
                        _codArt = ""
                    End If
                    ' The owed quantity is keyed on the grid line's code, not on _codArticle,
                    ' which the price lookup below uses.
                    _qtaDaSaldare = FindQuantitaDaSaldare(_codArt, MettiVirgola(_txtQta.Text), "ORDINI_DA_SALDARE")

                    WriteTextValue(_txtQtaDaSaldare, _qtaDaSaldare)

                    ' Double.Parse follows the current culture and throws on text it cannot read.
                    ' As with an order row that is out of range, that exception ends in the Catch
                    ' and MSG_ERR.
                    _prezzoTotaleInUdmRiordino = FindPrezzoTotaleInUdmRiordino(_codArticle, _ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini)("DENOMINAZIONEFORNITORE").ToString, _cmbUnita.Text, Double.Parse(_txtPrzAcq.Text), MettiVirgola(_txtQta.Text))

                    WriteTextValue(_txtPrzTot, _prezzoTotaleInUdmRiordino)

                Else

                End If

            Else

                ' An empty quantity clears only the total price; the owed quantity box is left as
                ' it was.
                _txtPrzTot.Text = ""

            End If

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' A click on the last-inserted articles grid makes that grid the source of the current line.
    ''' </summary>
    Private Sub _gridUltimiArticoli_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridUltimiArticoli.MouseUp

        Try

            ' Cleared before the helper runs, so the quantity handler uses _rowUltArtIns as set
            ' from this grid and does not recompute it from the article list.
            _isProvByListaArticoli = False

            GestMouseUpOnGridUltimiArticoli(_gridUltimiArticoli, e, "ORDINI_DA_SALDARE", _ds, _codeVoceCliente, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico, _codArticle, Me, TAB_NAME_DASALDARE, Me.Parent.Controls(BOTTONE_INSERISCI), Me.Parent.Controls(BOTTONE_CANCELLA), _rowUltArtIns)

            ' Clears the quantity so that an amount typed for the previous line is not applied to
            ' the new one.
            Me.Clear(_txtQta, False)

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' A click on the article list grid picks the current line from the list instead. Here the flag
    ''' is not reset: it is handed to the helper together with _rowCurrListaArticoli.
    ''' </summary>
    Private Sub _gridLista_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridLista.MouseUp

        Try

            GestMouseUpOnGridListaArticoli(_gridLista, e, "ORDINI_DA_SALDARE", _ds, _codeVoceCliente, _TablesAlreadyAddedGridListaArticoli, _isProvByOrdineAutomatico, _codArticle, Me, TAB_NAME_DASALDARE, Me.Parent.Controls(BOTTONE_INSERISCI), Me.Parent.Controls(BOTTONE_CANCELLA), _rowCurrListaArticoli, _isProvByListaArticoli)

            Me.Clear(_txtQta, False)

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Selecting an order on the insert tab loads that order's articles and sets which header rows
    ''' of the last-inserted grid show "-" or "+" and which rows are visible. It then shows the
    ''' order total.
    ''' </summary>
    Private Sub _cmbInsertOrdineSelezionato_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbInsertOrdineSelezionato.SelectedIndexChanged

        Dim _totOrdine As Double

        Dim _rowSelectedGrid As Integer
        Dim _rowDS As Integer
        Dim _rowTrovata As Boolean
        Dim _notFirst As Boolean
        Dim row As DataRow

        Dim _isFornInterno As Short

        Try

            _isFornInterno = 0
            ' The combo index is used directly as a row of ORDINI_DA_SALDARE, so the combo items
            ' must be in the same order as the table rows. With no selection (-1) the row access
            ' throws and the Catch reports it.
            _rowOrdini = _cmbInsertOrdineSelezionato.SelectedIndex

            CheckIsFornitoreInterno(_isFornInterno)

            _cmbInsertOrdineSelezionato.Text = _cmbInsertOrdineSelezionato.SelectedItem

            LoadArticoliInseritiByCodOrdine(_ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini)("CODORDINE").ToString, _gridUltimiArticoli, "ORDINI_DA_SALDARE", _ds, _rowOrdini, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico, _codeVoceCliente)
            ' Another order's rows may just have gone on top of the grid, so the row of an earlier
            ' pick there is dropped rather than kept as an index that now points elsewhere.
            _rowUltArtIns = -1

            If _ds.Tables.Contains(GRIGLIAULTIMIARTICOLI) Then

                _rowSelectedGrid = -1
                _rowTrovata = False

                ' Only when the line came from the article list: scan the grid upward from the
                ' last row to find the header that groups that article.
                If _isProvByListaArticoli Then

                    _notFirst = False
                    _rowDS = _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows.Count - 1

                    ' The first phase looks for the row whose code matches the list line and
                    ' copies that code into _codeVoceCliente. The second phase stops at the first
                    ' row above it with a non-empty BTNVEDI, which is the group header. The
                    ' matched row's own BTNVEDI is never tested. Example: rows 0 header, 1 detail,
                    ' 2 detail with the code, 3 header, 4 detail; the scan goes 4, 3, matches at
                    ' 2, skips 1 and stops at 0, so _rowSelectedGrid = 0. With no match it stays
                    ' -1.
                    While _notFirst = False And _rowDS >= 0

                        If Not _rowTrovata Then

                            If _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(_rowDS)("CODICEVOCE_OR_VOCECLIENTE").ToString.Equals(_ds.Tables(LISTAARTICOLI).Rows(_rowCurrListaArticoli)("CODICEVOCE_OR_VOCECLIENTE")) Then

                                _rowTrovata = True
                                _codeVoceCliente = _ds.Tables(LISTAARTICOLI).Rows(_rowCurrListaArticoli)("CODICEVOCE_OR_VOCECLIENTE")
                            End If
                        Else

                            If Not _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(_rowDS)("BTNVEDI").Equals("") Then

                                _rowSelectedGrid = _rowDS
                                _notFirst = True

                            Else

                            End If

                        End If

                        _rowDS = _rowDS - 1

                    End While

                End If

                ' _rowDS counts alongside the For Each, so it always holds the index of row.
                _rowDS = 0
                _rowTrovata = False

                For Each row In _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows

                    ' A header of the selected order is always shown. It reads "-" only when it is
                    ' the header found above, and _rowTrovata records this for the detail rows
                    ' that follow it.
                    If Not row("BTNVEDI").ToString.Equals("") And row("CODICEORDINE").ToString.Equals(_ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini)("CODORDINE").ToString) Then

                        If _rowSelectedGrid = _rowDS Then

                            _rowTrovata = True

                        Else

                            _rowTrovata = False

                        End If

                        If _rowTrovata Then

                            _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(_rowDS)("BTNVEDI") = "-"
                            _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(_rowDS)("VISIBLE") = "TRUE"

                        Else

                            _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(_rowDS)("BTNVEDI") = "+"
                            _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(_rowDS)("VISIBLE") = "TRUE"

                        End If

                    ElseIf Not row("BTNVEDI").ToString.Equals("") Then

                        _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(_rowDS)("BTNVEDI") = "+"
                        _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(_rowDS)("VISIBLE") = "FALSE"

                    Else

                        ' Detail rows (empty BTNVEDI) of the selected order are shown only under
                        ' the expanded header. Example: with _rowSelectedGrid = 0, rows 0 header,
                        ' 1-2 details, 3 header, 4 detail of this order and 5 header of another,
                        ' the results are 0 "-" shown, 1-2 shown, 3 "+" shown, 4 hidden, 5 "+"
                        ' hidden. When the scan did not run (-1), every header of the order is "+"
                        ' and all its details are hidden.
                        If row("CODICEORDINE").ToString.Equals(_ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini)("CODORDINE").ToString) Then

                            If _rowTrovata Then

                                _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(_rowDS)("VISIBLE") = "TRUE"

                            Else

                                _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(_rowDS)("VISIBLE") = "FALSE"

                            End If

                        Else

                            _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(_rowDS)("VISIBLE") = "FALSE"

                        End If

                    End If

                    _rowDS = _rowDS + 1

                Next

                ' Reloaded after the flags are written so the grid reflects the new BTNVEDI and
                ' VISIBLE values.
                LoadGridUltimiArticoli(_gridUltimiArticoli, "ORDINI_DA_SALDARE", _ds, _codeVoceCliente, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico)

                ' Cleared so the list pick affects only this one order change. Until a grid row is
                ' clicked, _rowUltArtIns stays -1.
                _isProvByListaArticoli = False

            End If

            ' The total is computed even when the last-inserted grid table does not exist.
            _totOrdine = CalculateTotOrdine(_ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini)("CODORDINE").ToString, _ds)

            WriteTextValue(_txtInsertTotOrdine, _totOrdine)

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Selecting an order on the list tab also moves the shared _rowOrdini. The article list grid
    ''' is filled only once the last-inserted grid table exists.
    ''' </summary>
    Private Sub _cmbListaOrdineSelezionato_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbListaOrdineSelezionato.SelectedIndexChanged

        Dim _totOrdine As Double

        Try

            _rowOrdini = _cmbListaOrdineSelezionato.SelectedIndex

            _cmbListaOrdineSelezionato.Text = _cmbListaOrdineSelezionato.SelectedItem

            LoadArticoliInseritiByCodOrdine(_ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini)("CODORDINE").ToString, _gridUltimiArticoli, "ORDINI_DA_SALDARE", _ds, _rowOrdini, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico, _codeVoceCliente)

            If _ds.Tables.Contains(GRIGLIAULTIMIARTICOLI) Then

                FillGridListaArticoli(_gridLista, "ORDINI_DA_SALDARE", _rowOrdini, _ds, _TablesAlreadyAddedGridListaArticoli)

            End If

            _totOrdine = CalculateTotOrdine(_ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini)("CODORDINE").ToString, _ds)

            WriteTextValue(_txtListaTotOrdine, _totOrdine)

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Selecting an order on the totals tab recomputes the totals for _rowOrdini through
    ''' CalcoloTotali, again only when the grid table exists.
    ''' </summary>
    Private Sub _cmbTotaliOrdineSelezionato_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbTotaliOrdineSelezionato.SelectedIndexChanged

        Dim _totOrdine As Double

        Try

            _rowOrdini = _cmbTotaliOrdineSelezionato.SelectedIndex

            _cmbTotaliOrdineSelezionato.Text = _cmbTotaliOrdineSelezionato.SelectedItem

            LoadArticoliInseritiByCodOrdine(_ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini)("CODORDINE").ToString, _gridUltimiArticoli, "ORDINI_DA_SALDARE", _ds, _rowOrdini, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico, _codeVoceCliente)

            If _ds.Tables.Contains(GRIGLIAULTIMIARTICOLI) Then

                CalcoloTotali(_rowOrdini, "ORDINI_DA_SALDARE")

            End If

            _totOrdine = CalculateTotOrdine(_ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini)("CODORDINE").ToString, _ds)

            WriteTextValue(_txtTotaliTotOrdine, _totOrdine)

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' A click with no item selected (-1) changes nothing and leaves the list open.
    ''' </summary>
    Private Sub _lstClienti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstClienti.Click

        Try

            If _lstClienti.SelectedIndex > -1 Then

                _cmbClienti.Text = _lstClienti.Items(_lstClienti.SelectedIndex).ToString
                _lstClienti.Visible = False

            End If

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Picking a supplier article code looks the article up by that code and by the supplier of the
    ''' current order. It then writes the code into the text box and hides the list.
    ''' </summary>
    Private Sub _lstCodiceArtForn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstCodiceArtForn.Click

        Dim _codArtFornItem As String
        Dim _denForn As String
        Dim _result As Short

        Try

            _result = 0

            If _lstCodiceArtForn.SelectedIndex > -1 Then

                _codArtFornItem = _lstCodiceArtForn.Items(_lstCodiceArtForn.SelectedIndex).ToString
                _denForn = _ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini)("DENOMINAZIONEFORNITORE").ToString

                ' The supplier name from the order row narrows the lookup to that supplier's
                ' articles, and _codArticle is passed for the article found.
                ExtractArticoloByCodArtFornitore(Me, _codArtFornItem, _denForn, _codArticle, TAB_NAME_DASALDARE)

                Select Case _result

                    Case 0

                        WriteTextValue(_txtCodArtForn, _codArtFornItem)

                End Select

                _lstCodiceArtForn.Visible = False

            End If

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Same flow as the supplier code list, keyed on the article name. Writing the name back raises
    ''' _txtDenArticolo_TextChanged, which reloads the unit and client combos.
    ''' </summary>
    Private Sub _lstDenominazioneArticolo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstDenominazioneArticolo.Click

        Dim _denArticoloItem As String
        Dim _denForn As String
        Dim _result As Short

        Try

            _result = 0

            If _lstDenominazioneArticolo.SelectedIndex > -1 Then

                _denArticoloItem = _lstDenominazioneArticolo.Items(_lstDenominazioneArticolo.SelectedIndex).ToString
                _denForn = _ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini)("DENOMINAZIONEFORNITORE").ToString

                ExtractArticoloByDenominazione(Me, _denArticoloItem, _denForn, _codArticle, TAB_NAME_DASALDARE)

                Select Case _result

                    Case 0

                        WriteTextValue(_txtDenArticolo, _denArticoloItem)

                End Select

                _lstDenominazioneArticolo.Visible = False

            End If

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Each key released in the client combo refills _lstClienti through LoadListBox from the
    ''' clients-by-prefix table. The current order row and the insert-tab combo are passed along.
    ''' </summary>
    Private Sub _cmbClienti_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _cmbClienti.KeyUp

        Try

            LoadListBox(_lstClienti, _cmbClienti, _cmbInsertOrdineSelezionato, NOMETABELLACLIENTIBYPREFIX, e, _ds, _rowOrdini, TAB_NAME_DASALDARE, Me)

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Same refill for the supplier article code box, using the supplier-code-by-prefix table.
    ''' </summary>
    Private Sub _txtCodArtForn_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtCodArtForn.KeyUp

        Try

            LoadListBox(_lstCodiceArtForn, _txtCodArtForn, _cmbInsertOrdineSelezionato, NOMETABELLAARTFORNBYPREFIX, e, _ds, _rowOrdini, TAB_NAME_DASALDARE, Me)

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Same refill for the article name box, using the name-by-prefix table. The same keystroke
    ''' also raises TextChanged on this box.
    ''' </summary>
    Private Sub _txtDenArticolo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtDenArticolo.KeyUp

        Try

            LoadListBox(_lstDenominazioneArticolo, _txtDenArticolo, _cmbInsertOrdineSelezionato, NOMETABELLADENARTBYPREFIX, e, _ds, _rowOrdini, TAB_NAME_DASALDARE, Me)

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Enter on the list acts like a click on it. Other keys are left to the list's normal
    ''' navigation.
    ''' </summary>
    Private Sub _lstCodiceArtForn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _lstCodiceArtForn.KeyDown

        Dim _codArtFornItem As String
        Dim _denForn As String
        Dim _result As Short

        Try

            If e.KeyCode = Keys.Enter Then

                If _lstCodiceArtForn.SelectedIndex > -1 Then

                    _result = 0
                    _codArtFornItem = _lstCodiceArtForn.Items(_lstCodiceArtForn.SelectedIndex).ToString
                    _denForn = _ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini)("DENOMINAZIONEFORNITORE").ToString

                    ExtractArticoloByCodArtFornitore(Me, _codArtFornItem, _denForn, _codArticle, TAB_NAME_DASALDARE)

                    Select Case _result

                        Case 0

                            WriteTextValue(_txtCodArtForn, _codArtFornItem)

                    End Select

                    _lstCodiceArtForn.Visible = False

                End If

            End If

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Enter on the client list copies the highlighted client into the combo and closes the list,
    ''' like a click.
    ''' </summary>
    Private Sub _lstClienti_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _lstClienti.KeyDown

        Try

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

    ''' <summary>
    ''' Enter on the name list does the same lookup and write-back as a click on it.
    ''' </summary>
    Private Sub _lstDenominazioneArticolo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _lstDenominazioneArticolo.KeyDown

        Dim _denArticoloItem As String
        Dim _denForn As String
        Dim _result As Short

        Try

            If e.KeyCode = Keys.Enter Then

                If _lstDenominazioneArticolo.SelectedIndex > -1 Then

                    _result = 0
                    _denArticoloItem = _lstDenominazioneArticolo.Items(_lstDenominazioneArticolo.SelectedIndex).ToString
                    _denForn = _ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini)("DENOMINAZIONEFORNITORE").ToString

                    ExtractArticoloByDenominazione(Me, _denArticoloItem, _denForn, _codArticle, TAB_NAME_DASALDARE)

                    Select Case _result

                        Case 0

                            WriteTextValue(_txtDenArticolo, _denArticoloItem)

                    End Select

                    _lstDenominazioneArticolo.Visible = False

                End If

            End If

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' The list stays open when focus moves from the text box into it, so the user can arrow or
    ''' click there. Any other focus change hides it.
    ''' </summary>
    Private Sub _txtCodArtForn_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtCodArtForn.LostFocus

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

        If Not _lstClienti.ContainsFocus Then

            _lstClienti.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Once the list itself loses focus it is always hidden. These LostFocus handlers have no Try
    ''' block, unlike the others.
    ''' </summary>
    Private Sub _lstDenominazioneArticolo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstDenominazioneArticolo.LostFocus

        _lstDenominazioneArticolo.Visible = False

    End Sub

    Private Sub _lstClienti_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstClienti.LostFocus

        _lstClienti.Visible = False

    End Sub

    Private Sub _lstCodiceArtForn_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstCodiceArtForn.LostFocus

        _lstCodiceArtForn.Visible = False

    End Sub

End Class
