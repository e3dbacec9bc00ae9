' Drives the order-compilation user control as its tabs, grids and input boxes change. Selecting a
' tab relabels and enables the parent's BOTTONE_INSERISCI, BOTTONE_CANCELLA, BOTTONE_ANNULLA and
' BOTTONE_SPOSTA_ORDINE buttons, and refills that page's order combo from the ORDINI table in _ds.
' Write-only properties let outside code push in a supplier, an article or a package; this fills
' the detail and stock boxes, and the TextChanged handlers then reload units, clients and payment
' types. State is shared through class fields: _rowOrdini picks the current order row, _codArticle
' the current article, and _rowCurrListaArticoli and _rowUltArtIns the grid rows, while origin
' flags are handed to the grid MouseUp helpers. Buttons are looked up by name in
' Me.Parent.Controls, so the control must sit in a parent holding them.
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.Libreria_VariabiliDiScambio
Imports ElriTor.GestioneErrori
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.Values
Imports ElriTor.OLD_FUNCTION
Imports LIBOrdini.Funzioni

Partial Public Class OrdiniCompilazione
    Inherits System.Windows.Forms.UserControl

#Region "Variables"

        'serve a capire in quale tabcontrol è il focus

#End Region

#Region "Events"

#Region "_tabCompilazione_Selecting"

    'al tab selection vengono caricate le griglie
    Private Sub _tabCompilazione_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles _tabCompilazione.Selecting
            ' Any failure below is caught and shown through MSG_ERR rather than stopping the tab
            ' change. Examples are a button name not found in Me.Parent.Controls or a _rowOrdini
            ' beyond the combo's items.
            Try

                ' Each branch stores the page index in _selectedIndexOnTabControl and sets the
                ' four parent buttons' text and enabled state for that page. Where the page needs
                ' it, the branch also resets the row trackers.
                Select Case _tabCompilazione.SelectedIndex

                Case 0

                    'intestaz
                    _selectedIndexOnTabControl = 0

                    'reset degli oggetti 
                    Clear(Me._txtDenFornitore, True)

                    ' -1 means no row is chosen in the recent-articles grid or in the article
                    ' list. Tab 1 tests _rowCurrListaArticoli against -1 to decide whether
                    ' BOTTONE_CANCELLA is enabled.
                    _rowUltArtIns = -1
                    _rowCurrListaArticoli = -1
                    _txtNOrdPrec.ReadOnly = True

                    ' Buttons are fetched by key from the parent's Controls on every use. A key
                    ' missing on the parent makes the whole branch fail into the Catch.
                    DirectCast(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Text = "Inserisci"
                    DirectCast(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Enabled = True
                    DirectCast(Me.Parent.Controls(BOTTONE_CANCELLA), Button).Enabled = False
                    DirectCast(Me.Parent.Controls(BOTTONE_ANNULLA), Button).Text = _DG("08050505")

                    ' The ORDINI grid is filled only when _ds does not yet hold the table. Once it
                    ' does, returning to this page leaves the grid's rows as they are.
                    If Not _ds.Tables.Contains("ORDINI") Then


                        PopolaGridFromDataTable("ORDINI", Me._gridIntestazioni, _ds, _TablesAlreadyAdded)

                    End If

                    'spostamento
                    DirectCast(Me.Parent.Controls(BOTTONE_SPOSTA_ORDINE), Button).Text = _DG("08050506")
                    DirectCast(Me.Parent.Controls(BOTTONE_SPOSTA_ORDINE), Button).Enabled = True

            Case 1

                    'lista articoli
                    _selectedIndexOnTabControl = 1

                    ' Both an order and an article-list row must already be chosen (each above -1)
                    ' for BOTTONE_CANCELLA to be enabled and the cursor placed in the quantity
                    ' box. Otherwise the buttons are relabelled and the article total is reset to
                    ' 0.
                    If _rowOrdini > -1 And _rowCurrListaArticoli > -1 Then

                        DirectCast(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Text = _DG("08050507")
                        DirectCast(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Enabled = True
                        DirectCast(Me.Parent.Controls(BOTTONE_CANCELLA), Button).Enabled = True
                        DirectCast(Me.Parent.Controls(BOTTONE_ANNULLA), Button).Text = _DG("08050508")

                        Me._txtQta.Focus()

                    Else

                        'ripristino textbox ed oggetti stato iniziale
                        DirectCast(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Text = _DG("08050509")
                        DirectCast(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Enabled = True
                        DirectCast(Me.Parent.Controls(BOTTONE_CANCELLA), Button).Enabled = False
                        DirectCast(Me.Parent.Controls(BOTTONE_ANNULLA), Button).Text = _DG("08050510")
                        Me._txtTotArticolo.Text = "0"

                    End If

                    'svuota la combo degli ordini
                    Me._cmbInsertOrdineSelezionato.Items.Clear()
                    'pulisce la var di classe
                    Me._codeVoceCliente = ""

                    ' The combo is built from the header grid's DataSource, which is only
                    ' guaranteed to be loaded when ORDINI exists in _ds.
                    If _ds.Tables.Contains("ORDINI") Then

                        Dim dT As DataTable = CType(Me._gridIntestazioni.DataSource, DataTable)

                        If dT.Rows.Count > 0 Then

                            'qui devo passare il datatable....
                            LoadCombo(Me._cmbInsertOrdineSelezionato, dT)

                            ' _rowOrdini is used directly as the combo index, so combo items are
                            ' expected to follow the grid rows in order. For example, with the
                            ' third order chosen, _rowOrdini = 2 selects the third combo item.
                            If _rowOrdini > -1 Then

                                Me._cmbInsertOrdineSelezionato.SelectedIndex = _rowOrdini

                            Else

                                Me._cmbInsertOrdineSelezionato.Text = ""
                                Me._cmbInsertOrdineSelezionato.SelectedIndex = -1
                                Me._txtInsertTotOrdine.Text = "0.00"

                                Clear(Me._txtDenArticolo, True)

                            End If

                        End If

                    End If

                    ' Cleared only after the test above, so that test sees the row chosen before
                    ' this page was entered. The next visit then starts with no list row.
                    _rowCurrListaArticoli = -1
                    Clear(_txtBarcodeArticolo, False)
                    'spostamento
                    DirectCast(Me.Parent.Controls(BOTTONE_SPOSTA_ORDINE), Button).Text = _DG("08050511")
                    DirectCast(Me.Parent.Controls(BOTTONE_SPOSTA_ORDINE), Button).Enabled = True

                ' Insert and delete are both disabled on this page. Its order is chosen through
                ' _cmbListaOrdineSelezionato, loaded below the same way as on tab 1.
                Case 2

                    _selectedIndexOnTabControl = 2

                    'reset di un flag per non ricaricare la griglia
                    _isProvByListaArticoli = False

                    DirectCast(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Text = _DG("08050512")
                    DirectCast(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Enabled = False
                    DirectCast(Me.Parent.Controls(BOTTONE_CANCELLA), Button).Enabled = False
                    DirectCast(Me.Parent.Controls(BOTTONE_ANNULLA), Button).Text = _DG("08050513")

                    ' The order total here is display-only and right-aligned like a numeric
                    ' column.
                    _txtListaTotOrdine.ReadOnly = True
                    _txtListaTotOrdine.TextAlign = HorizontalAlignment.Right

                    'svuota la combo degli ordini
                    Me._cmbListaOrdineSelezionato.Items.Clear()

                    If _ds.Tables.Contains("ORDINI") Then

                        Dim dT As DataTable = CType(Me._gridIntestazioni.DataSource, DataTable)

                        If dT.Rows.Count > 0 Then

                            LoadCombo(Me._cmbListaOrdineSelezionato, dT)


                            ' Same alignment rule as tab 1: _rowOrdini indexes the combo directly.
                            ' With no order (-1), the combo, its text and the order total are
                            ' blanked.
                            If _rowOrdini > -1 Then

                                Me._cmbListaOrdineSelezionato.SelectedIndex = _rowOrdini

                            Else

                                'resetta il totale ordine
                                _txtListaTotOrdine.Text = "0.00"

                                Me._cmbListaOrdineSelezionato.SelectedIndex = -1
                                Me._cmbListaOrdineSelezionato.Text = ""
                                Clear(Me._cmbListaOrdineSelezionato, True)

                            End If

                        End If

                    End If

                    _rowCurrListaArticoli = -1

                    DirectCast(Me.Parent.Controls(BOTTONE_SPOSTA_ORDINE), Button).Text = _DG("08050514")
                    DirectCast(Me.Parent.Controls(BOTTONE_SPOSTA_ORDINE), Button).Enabled = True

                ' Like tab 2, except the combo is filled straight from _ds.Tables("ORDINI") rather
                ' than from the grid's DataSource, and without a row-count test.
                Case 3

                    _selectedIndexOnTabControl = 3

                    DirectCast(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Text = _DG("08050515")
                    DirectCast(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Enabled = False
                    DirectCast(Me.Parent.Controls(BOTTONE_CANCELLA), Button).Enabled = False
                    DirectCast(Me.Parent.Controls(BOTTONE_ANNULLA), Button).Text = _DG("08050516")


                    'svuota la combo degli ordini -------------------------------------------------
                    _cmbTotaliOrdineSelezionato.Items.Clear()

                    If _ds.Tables.Contains("ORDINI") Then

                        LoadCombo(Me._cmbTotaliOrdineSelezionato, _ds.Tables("ORDINI"))

                        If _rowOrdini > -1 Then

                            Me._cmbTotaliOrdineSelezionato.SelectedIndex = _rowOrdini

                        Else

                            'resetta il totale ordine
                            _txtTotaliTotOrdine.Text = "0.00"

                            Me._cmbTotaliOrdineSelezionato.SelectedIndex = -1
                            Me._cmbTotaliOrdineSelezionato.Text = ""
                            Clear(Me._cmbTotaliOrdineSelezionato, True)

                        End If

                    End If

                    DirectCast(Me.Parent.Controls(BOTTONE_SPOSTA_ORDINE), Button).Text = _DG("08050517")
                    DirectCast(Me.Parent.Controls(BOTTONE_SPOSTA_ORDINE), Button).Enabled = True

            End Select

        Catch ex As Exception

            ' The exception goes through TraceErr with the global error root and mode, and MSG_ERR
            ' displays the result. Every handler in this class closes the same way.
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

#End Region

#Region "_tabCompilazione_SelectedIndexChanged"

    ''' <summary>
    ''' Runs after the Selecting handler for the same change. On tab 1, focusing the article
    ''' description therefore replaces the focus Selecting gave to _txtQta; other pages keep their
    ''' focus.
    ''' </summary>
    Private Sub _tabCompilazione_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _tabCompilazione.SelectedIndexChanged

            Select Case Me._tabCompilazione.SelectedIndex

                Case 1

                    Me._txtDenArticolo.Focus()

                Case Else

                    Exit Sub

            End Select

    End Sub

#End Region

#Region "_txtDenFornitore_TextChanged"

    ''' <summary>
    ''' Writes the supplier description through WriteTextValue, then relabels the parent's cancel
    ''' button. Finally it passes the payment combo to Clear, in that order.
    ''' </summary>
    Public WriteOnly Property Fornitore() As String
        Set(ByVal Value As String)

            WriteTextValue(_txtDenFornitore, Value)

            DirectCast(Me.Parent.Controls(BOTTONE_ANNULLA), Button).Text = _DG("08050518")

            Me.Clear(Me._cmbPagamenti, False)

        End Set

    End Property

#End Region

#Region "_txtDenArticolo_TextChanged"

    'imposta nella combo delle unità di riordino il valore definito in anagrafe articolo

    Public WriteOnly Property Articolo() As Article
        Set(ByVal Value As ElriTor.Values.Article)

            Try

                ' Nothing in Codice means no article. Only _codArticle is blanked, and every box
                ' keeps its previous contents.
                If Not IsNothing(Value.Codice) Then

                    'assegno una var a liv di classe
                    Me._codArticle = Value.Codice

                    ' _codArticle is assigned first because this assignment raises
                    ' _txtDenArticolo_TextChanged, which loads the unit and client combos for
                    ' _codArticle. _cmbUnita.Text is set only afterwards, once that reload has
                    ' run.
                    Me._txtDenArticolo.Text = Value.Denominazione
                    Me._txtCodArtForn.Text = Value.CodeArtFornitore
                    Me._txtAgio.Text = Value.Agio
                    Me._txtPrzAcq.Text = Value.PrezzoAcquisto
                    Me._txtPrzVendita.Text = Value.PrezzoVendita
                    Me._txtUdmRiordino.Text = Value.UnitiesInRiordino
                    ' Placeholder that remains if the computation below throws.
                    Me._txtTotArticolo.Text = "0"
                    Me._cmbUnita.Text = Value.UnitiesInRiordino

                    Me._chkInPromozione.Checked = Value.InPromozione

                    'chiamo la functio che calcola il totale ordinato dell'articolo 
                    Dim totArtOrdinato As Double = CalculateTotArticolo(_ds.Tables("ORDINI").Rows(Me._rowOrdini).Item("CODORDINE").ToString, Value.CodeArtFornitore, Value.Denominazione, _ds)

                    ' The ordered quantity comes from CalculateTotArticolo for the order at row
                    ' _rowOrdini of ORDINI (its CODORDINE), matched by supplier article code and
                    ' description. If _rowOrdini is not a real row, the exception lands in the
                    ' Catch and the stock boxes stay unfilled.
                    WriteTextValue(Me._txtTotArticolo, totArtOrdinato.ToString)

                    ' Stock is shown three ways, each looked up by article code: converted into
                    ' the reorder unit, as articles held in packages, and as single pieces.
                    WriteTextValue(Me._txtGiacInUdmRiord, CalculateGiagenzaInUdmRiordino(Value.Codice).ToString)

                    Dim giacArt As Double = GetGiacenzaArticolo(Me._codArticle)
                    Dim giacConf As Double = GetTotaleArticoliInConfezioni(Me._codArticle)

                    WriteTextValue(Me._txtGiacConfezioni, giacConf.ToString)

                    WriteTextValue(Me._txtGiacPezziSingoli, giacArt.ToString)

                    ' Emptying the quantity raises _txtQta_TextChanged, which blanks the total
                    ' price for the newly loaded article.
                    Me._txtQta.Text = ""

                    DirectCast(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Text = _DG("08050519")
                    DirectCast(Me.Parent.Controls(BOTTONE_CANCELLA), Button).Enabled = False
                    DirectCast(Me.Parent.Controls(BOTTONE_ANNULLA), Button).Text = _DG("08050520")


                Else

                    Me._codArticle = ""

                End If

                ' Runs in both branches, so the quantity box passes through Clear even when no
                ' article code arrived.
                Me.Clear(Me._txtQta, False)

            Catch ex As Exception

                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

            End Try

        End Set
    End Property

    '----------------------------settaggio dopo dopo aver impostato la proprietà precedente

    Public WriteOnly Property Confezione() As ElriTor.Values.Confezione
        Set(ByVal Value As ElriTor.Values.Confezione)

            ' Follows the same flow as Articolo, but reads the package's own field names, partly
            ' through tmp.
            Try

                If Not IsNothing(Value.Codice) Then

                    'dichiaro la variabile per il nuovo totale da ordinare qui 
                    'in quanto viene usata prima e dopo per la visualizzazione

                    Dim totArtOrdinato As Double
                    Dim giacGen, giacConf, giacGenDef As Double

                    'assegno una var a liv di classe
                    Me._codArticle = Value.Codice

                    Dim tmp As ElriTor.Values.Confezione = Value

                    WriteTextValue(Me._txtDenArticolo, Value.Denominazione)
                    WriteTextValue(Me._txtCodArtForn, Value.CodiceArtFornitore)
                    WriteTextValue(Me._txtPrzAcq, Value.Prezzoacq)
                    WriteTextValue(Me._txtPrzVendita, Value.PrezzoVen)
                    WriteTextValue(Me._txtAgio, Value.Agio)
                    WriteTextValue(Me._txtUdmRiordino, Value.UdmRiordino)
                    Me._txtTotArticolo.Text = "0"

                    ' As in Articolo, the unit text is set after the description has triggered the
                    ' combo reload.
                    Me._cmbUnita.Text = tmp.UdmRiordino
                    Me._chkInPromozione.Checked = tmp.InPromozione

                    'chiamo la funct che calcola il totale ordinato dell'articolo 
                    totArtOrdinato = CalculateTotArticolo(_ds.Tables("ORDINI").Rows(Me._rowOrdini).Item("CODORDINE").ToString, tmp.CodiceArtFornitore, tmp.Denominazione, _ds)

                    WriteTextValue(Me._txtTotArticolo, totArtOrdinato.ToString)

                    'chiamo la funct che calcola la giacenza in udm di riordino 
                    giacGenDef = CalculateGiagenzaInUdmRiordino(Value.Codice).ToString
                    WriteTextValue(Me._txtGiacInUdmRiord, giacGenDef)

                    giacGen = GetGiacenzaArticolo(Me._codArticle)
                    giacConf = GetTotaleArticoliInConfezioni(Me._codArticle)

                    WriteTextValue(Me._txtGiacConfezioni, giacConf.ToString)

                    WriteTextValue(Me._txtGiacPezziSingoli, giacGen.ToString)

                    ' Emptying the quantity again blanks the total price through
                    ' _txtQta_TextChanged.
                    Me._txtQta.Text = ""


                    DirectCast(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Text = _DG("08050521")
                    DirectCast(Me.Parent.Controls(BOTTONE_CANCELLA), Button).Enabled = False
                    DirectCast(Me.Parent.Controls(BOTTONE_ANNULLA), Button).Text = _DG("08050522")

                Else

                    Me._codArticle = ""

                End If

                Me.Clear(Me._txtQta, False)


            Catch ex As Exception

                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

            End Try

        End Set
    End Property

#End Region

#Region "_isProvByOrdineAutomatico"

    ''' <summary>
    ''' Only stores the flag. It is read when the grid MouseUp handlers pass
    ''' _isProvByOrdineAutomatico to their helpers.
    ''' </summary>
    Public WriteOnly Property ProvByOrdineAutomatico() As Boolean
        Set(ByVal Value As Boolean)

            _isProvByOrdineAutomatico = Value

        End Set
    End Property

#End Region

#Region " SetFocusOnTxtQta"

    ''' <summary>
    ''' Delegates to Clear on _txtQta with False, the same call made after each article load and
    ''' grid click.
    ''' </summary>
    Public Sub SetFocusOnTxtQta()

        Clear(Me._txtQta, False)

    End Sub

#End Region

#End Region

#Region "_txtDenFornitore_TextChanged"

    ''' <summary>
    ''' Runs on every change of the supplier text, so each change repeats the previous-order and
    ''' payment lookups for the new name.
    ''' </summary>
    Private Sub _txtDenFornitore_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDenFornitore.TextChanged

            Dim prevOrd As Integer
            Dim nOrd As Integer
            Dim tipoPagamento As String


            Try

                prevOrd = Funzioni.FindNumeroOrdinePrecedente(Me._txtDenFornitore.Text)

                WriteTextValue(Me._txtNOrdPrec, prevOrd)
                ' The new order number is the supplier's previous one plus one. For example, a
                ' previous order 41 shows 42 in _txtNOrd.
                WriteTextValue(Me._txtNOrd, Integer.Parse(prevOrd + 1))

                ' The payment type is written into the combo text before LoadComboPagamenti
                ' refills its items.
                tipoPagamento = Funzioni.FindTipoPagamentoByFornitore(Me._txtDenFornitore.Text)

                'setta il tipo pagamento
                Me._cmbPagamenti.Text = tipoPagamento

                LoadComboPagamenti(Me._cmbPagamenti, _ds)

            Catch ex As Exception

                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

            End Try

        End Sub

#End Region

#Region "_txtDenArticolo_TextChanged"
    'setta le unita di riordino dell'articolo selezionato

    Private Sub _txtDenArticolo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDenArticolo.TextChanged

            ' Fires whenever the description changes, including when Articolo or Confezione writes
            ' it. It therefore relies on _codArticle already holding the matching code.
            Dim clienteMB As String

        Try

            'carica la combo delle unità
            LoadComboUnita(Me._cmbUnita, Me._codArticle, _ds)
            LoadComboClienti(Me._cmbClienti, Me._txtDenArticolo, Me._codArticle, _ds)

            'setta il tipo cliente
            clienteMB = Funzioni.FindClienteFittizio()
            ' After the client combo is refilled, its text is set to the value returned by
            ' FindClienteFittizio.
            _cmbClienti.Text = clienteMB

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try


    End Sub

#End Region

#Region "_txtQta_TextChanged"

    ''' <summary>
    ''' Recomputes the total purchase price on each change of the quantity.
    ''' </summary>
    Private Sub _txtQta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtQta.TextChanged

        Dim prezzoTot As Double

        Try

            'se non è numerico ritorna True
            If Not Me._txtQta.Text.Equals("") Then

                ' A non-numeric quantity or an empty purchase price skips the computation, leaving
                ' the previous value in _txtPrzTot.
                If Funzioni.CheckIsNotNumeric(TAB_NAME_COMPILAZIONE, Me._tabCompilazione, Me) = False And Not Me._txtPrzAcq.Text.Equals("") Then

                    ' The total comes from FindPrezzoTotaleInUdmRiordino. Its inputs are the
                    ' article code, the supplier named in the current ORDINI row, the unit in
                    ' _cmbUnita, the purchase price parsed with the current culture, and the
                    ' quantity passed through MettiVirgola.
                    prezzoTot = Funzioni.FindPrezzoTotaleInUdmRiordino(Me._codArticle, _ds.Tables("ORDINI").Rows(Me._rowOrdini).Item("DENOMINAZIONEFORNITORE").ToString, Me._cmbUnita.Text, Double.Parse(Me._txtPrzAcq.Text), Funzioni.MettiVirgola(Me._txtQta.Text))

                    WriteTextValue(Me._txtPrzTot, prezzoTot)

                End If

            Else

                ' An empty quantity blanks the total rather than showing zero.
                Me._txtPrzTot.Text = ""


            End If


        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

#End Region

#Region "Gestione Eventi Ultimi Articoli"

#Region "_gridUltimiArticoli_MouseUp"

    Private Sub _gridUltimiArticoli_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridUltimiArticoli.MouseUp

            Try

                ' The list-origin flag is dropped before the helper runs, so it stays set only by
                ' clicks on _gridLista.
                Me._isProvByListaArticoli = False

                ' Row handling is left to GestMouseUpOnGridUltimiArticoli. It receives the
                ' selection state (_codeVoceCliente, _codArticle, _rowUltArtIns), the
                ' already-added table list, the automatic-order flag, and the parent's insert and
                ' delete buttons.
                GestMouseUpOnGridUltimiArticoli(Me._gridUltimiArticoli, _
                e, _
                "ORDINI", _
                Me._ds, _
                Me._codeVoceCliente, _
                Me._TablesAlreadyAddedGridUltimiArticoli, _
                Me._isProvByOrdineAutomatico, _
                Me._codArticle, _
                Me, _
                TAB_NAME_COMPILAZIONE, _
                Me.Parent.Controls(BOTTONE_INSERISCI), _
                Me.Parent.Controls(BOTTONE_CANCELLA), _
                Me._rowUltArtIns)

                ' After the helper, the quantity box goes through Clear, as after loading an
                ' article.
                Clear(Me._txtQta, False)

            Catch ex As Exception

                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

            End Try

        End Sub

#End Region

#End Region

#Region "Gestione Eventi Lista Articoli"

    ''' <summary>
    ''' Unlike the recent-articles handler, this one leaves _isProvByListaArticoli untouched. It
    ''' passes the flag to GestMouseUpOnGridListaArticoli together with _rowCurrListaArticoli, the
    ''' row tab 1 checks before enabling BOTTONE_CANCELLA.
    ''' </summary>
    Private Sub _gridLista_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridLista.MouseUp

            Try

                GestMouseUpOnGridListaArticoli(Me._gridLista, e, _
                "ORDINI", _
                Me._ds, _
                Me._codeVoceCliente, _
                Me._TablesAlreadyAddedGridListaArticoli, _
                Me._isProvByOrdineAutomatico, _
                Me._codArticle, _
                Me, _
                TAB_NAME_COMPILAZIONE, _
                Me.Parent.Controls(BOTTONE_INSERISCI), _
                Me.Parent.Controls(BOTTONE_CANCELLA), _
                Me._rowCurrListaArticoli, _
                Me._isProvByListaArticoli)

                ' Same Clear of the quantity box as after a click on the other grid.
                Clear(Me._txtQta, False)

            Catch ex As Exception

                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

            End Try

        End Sub

#End Region


End Class
