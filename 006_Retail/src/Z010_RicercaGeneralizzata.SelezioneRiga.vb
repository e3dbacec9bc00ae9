Imports ElriTor.Values
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori

Partial Public Class Z010_RicercaGeneralizzata
    Inherits Form


    ''' <summary>
    ''' Runs on every mouse press in the results grid. It reads the clicked row, passes it to the
    ''' calling form, then closes the window or previews or prints a DDT.
    ''' </summary>
    Private Sub _gridData_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridData.MouseDown
        ' Hit test, row reading, the hand-off to the caller and the closing decision all run
        ' inside this one Try. An exception at any step cancels every later step, including writes
        ' to the caller not yet made, while writes already made stay in place.
        Try

            ' hinfo carries both the row and the column under the pointer. Only the row index
            ' picks a record; the column index serves only the guard below.
            Dim hinfo As DataGrid.HitTestInfo
            ' HitTest works in grid client coordinates, which the MouseEventArgs position already
            ' uses.
            hinfo = _gridData.HitTest(e.X, e.Y)
            ' activeMoreItem can become True only inside the DataTable branch. When the data
            ' source is some other type it stays False, so a DDT_ORDINI_INTERNI search would then
            ' take the single-row path at the end.
            Dim activeMoreItem As Boolean = False

            ' A click on the grid background or outside any cell gives Column -1, and a click on
            ' a column header gives Row -1. The handler leaves at once, without selecting or closing.
            If hinfo.Column = -1 OrElse hinfo.Row = -1 Then
                Exit Sub
            End If
            Dim rowNum As Integer
            ' rowNum is the row index as the grid shows it. The same number is used for the bounds
            ' check against the table and as the index into the view when the columns are read.
            rowNum = hinfo.Row

            ' The check compares the exact runtime type name, so a class derived from DataTable is
            ' not read. A Nothing DataSource makes GetType throw, and the Catch below handles it.
            If _gridData.DataSource.GetType().ToString = "System.Data.DataTable" Then

                ' The exact type name was checked just before, so this conversion always receives
                ' a DataTable.
                Dim t As DataTable = CType(_gridData.DataSource, DataTable)
                ' numRows bounds the click and also picks the DDT path. With 5 rows, rowNum 0 to 4
                ' is read and any higher index is ignored, and the same count of 5 sets
                ' activeMoreItem.
                Dim numRows As Integer = t.Rows.Count

                ' More than one row in the result set selects the DDT preview path at the end. A
                ' single row selects the print-and-close path.
                If numRows > 1 Then
                    activeMoreItem = True
                End If

                ' HitTest returns -1 for the header row, and the upper bound stops clicks in the
                ' empty area under the last row. Either way no record is read and the fields keep
                ' their previous values.
                If rowNum > -1 And rowNum < numRows Then

                    ' The table name decides which columns are read. Each name must match the
                    ' result set's column names exactly, or the row lookup throws. Rows are read
                    ' through the table's view, in the order a header click sorts the grid.
                    If _nomeTabella.Equals("ORDINIRICEVUTI") Then
                        ' For ORDINIRICEVUTI only the order code is read, so
                        ' _descrizioneItemSelected keeps whatever value an earlier click left in
                        ' it.
                        _codeItemSelected = CStr(t.DefaultView(rowNum).Row("CODORDINE"))

                    ElseIf _nomeTabella.Equals("DDT_ORDINI_INTERNI") Then
                        ' The note code, its order and its date are read together because the
                        ' preview at the end takes all three as one set.
                        _codeItemSelected = CStr(t.DefaultView(rowNum).Row("CODDDT"))
                        _codOrdine = CStr(t.DefaultView(rowNum).Row("CODORDINE"))
                        ' CDate turns the DATA value into a Date. A value that cannot be converted
                        ' throws InvalidCastException, and the Catch reports it before anything is
                        ' handed back.
                        _dataDDT = CDate(t.DefaultView(rowNum).Row("DATA"))

                    ElseIf _nomeTabella.Equals("DDT_EMESSI") Or
                        _nomeTabella.Equals("FATTURE_EMESSE") Or
                        _nomeTabella.Equals("RICEVUTE") Or
                        _nomeTabella.Equals("U88_PATENTINO") Or
                        _nomeTabella.Equals("VENDITECARTEVALORI") Or
                        _nomeTabella.Equals("SCONTRINOPARLANTE") Or
                        _nomeTabella.Equals("ATTESTATI EMESSI") Then
                        ' The document tables leave _codeItemSelected unchanged and store number,
                        ' type and date instead. DATA is stored as a string here but as a Date in
                        ' the DDT branch above.
                        _numeroDoc = CInt(t.DefaultView(rowNum).Row("NUMERO"))
                        ' CInt converts NUMERO to an Integer. A fractional value is rounded to the
                        ' nearest even integer (2.5 gives 2), and a value beyond the Integer range
                        ' throws OverflowException.
                        _tipoDoc = CStr(t.DefaultView(rowNum).Row("DOCTYPE"))
                        ' If the DATA column holds a Date, CStr formats it with the current
                        ' culture's short date and adds the time only when it is not midnight. The
                        ' stored string therefore depends on the machine's regional settings.
                        _dataDoc = CStr(t.DefaultView(rowNum).Row("DATA"))

                    ElseIf _nomeTabella.Equals("SCONTRINI") Then
                        ' No description is read for SCONTRINI, so _descrizioneItemSelected keeps
                        ' its earlier value.
                        _codeItemSelected = CStr(t.DefaultView(rowNum).Row("CODICE"))

                    ElseIf _nomeTabella.Equals("BACKUPDB") Then
                        ' ToString turns a DBNull code into an empty string, whereas CStr in the
                        ' other branches throws on DBNull.
                        _codeItemSelected = t.DefaultView(rowNum).Row("CODICE").ToString

                    ElseIf _nomeTabella.Equals("ARTICOLI_EDICOLA") Then
                        ' The code uses ToString here, so a DBNull code is accepted. The title is
                        ' read with CStr, so a row without a TITOLO still throws and nothing is
                        ' handed back.
                        _codeItemSelected = t.DefaultView(rowNum).Row("CODICEINFORETE").ToString
                        _descrizioneItemSelected = CStr(t.DefaultView(rowNum).Row("TITOLO"))
                    Else

                        ' This branch covers every table not named above, so those result sets
                        ' must expose CODICE and Denominazione.
                        _codeItemSelected = CStr(t.DefaultView(rowNum).Row("CODICE"))
                        ' Several cases below pass on the description read here as it stands, for
                        ' example Marche, Clienti, Turni and Listini in their report modes,
                        ' instead of looking the record up again by code.
                        _descrizioneItemSelected = CStr(t.DefaultView(rowNum).Row("Denominazione"))

                    End If


                    ' _valueToReturn chooses what kind of record is handed back, and _modToOpen
                    ' chooses which form type _chiamante is cast to. If the caller is not that
                    ' form type, CType throws InvalidCastException and the Catch below reports it.
                    Select Case _valueToReturn

                        ' In the Categorie case the report modes build the result from a fresh
                        ' lookup by code. IncrementoQuantita instead writes the grid description
                        ' and a derived agio straight into the article form.
                        Case ValueCallerToReturned.Categorie

                            ' The same mode value means different callers in different cases. Here
                            ' IncrementoQuantita targets A030_ArticoliAnagrafica, while in the
                            ' banche and agenzie cases it targets A041_Clienti and in Operatori it
                            ' targets A023_Operatori.
                            If _modToOpen = ModalityQuery.IncrementoQuantita Then
                                CType(_chiamante, A030_ArticoliAnagrafica).Categoria = _descrizioneItemSelected
                                ' Categoria takes the description but the agio lookup needs the
                                ' code, which is why both were read from the row.
                                CType(_chiamante, A030_ArticoliAnagrafica).Agio = GetAgioForCategoriaByCode(_codeItemSelected)
                                ' The purchase price is cleared after a category change, and the
                                ' agio is set again from that category.
                                CType(_chiamante, A030_ArticoliAnagrafica)._txtPrezzoAcquisto.Text = String.Empty
                            ElseIf _modToOpen = ModalityQuery.StampeStatistiche Then
                                ' The report buffer carries the code and denomination returned by
                                ' the lookup, not the values shown in the grid.
                                Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                ' Each field runs its own lookup by code, so the code must resolve
                                ' to a record or both lines fail.
                                app.Codice = GetFullCategoriaByCode(_codeItemSelected).Codice
                                app.Descrizione = GetFullCategoriaByCode(_codeItemSelected).Denominazione
                                ' BufferRicerca is assigned only after both fields are filled. If
                                ' either lookup throws, the caller's buffer keeps its earlier
                                ' value.
                                CType(_chiamante, A091_StampeStatistiche).BufferRicerca = app

                            ElseIf _modToOpen = ModalityQuery.STAMPECUSTOMER_LISTINO_ARTICOLI_DA_PRENDERE_ORDINI Then
                                ' This branch builds the same pair as the StampeStatistiche
                                ' branch. Only the target form differs: A090_StampeAnagrafiche
                                ' instead of A091_StampeStatistiche.
                                Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                app.Codice = GetFullCategoriaByCode(_codeItemSelected).Codice
                                app.Descrizione = GetFullCategoriaByCode(_codeItemSelected).Denominazione
                                CType(_chiamante, A090_StampeAnagrafiche).BufferRicerca = app
                            End If

                        ' Gruppi mirrors Categorie without the agio and price steps. The article
                        ' form gets the description, and the two report forms get a looked-up code
                        ' and denomination.
                        Case ValueCallerToReturned.Gruppi
                            If _modToOpen = ModalityQuery.IncrementoQuantita Then
                                CType(_chiamante, A030_ArticoliAnagrafica).GruppoMerceologico = _descrizioneItemSelected

                            ElseIf _modToOpen = ModalityQuery.StampeStatistiche Then
                                Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                app.Codice = GetFullGruppoByCode(_codeItemSelected).Codice
                                app.Descrizione = GetFullGruppoByCode(_codeItemSelected).Denominazione
                                CType(_chiamante, A091_StampeStatistiche).BufferRicerca = app

                            ElseIf _modToOpen = ModalityQuery.STAMPECUSTOMER_LISTINO_ARTICOLI_DA_PRENDERE_ORDINI Then
                                Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                app.Codice = GetFullGruppoByCode(_codeItemSelected).Codice
                                app.Descrizione = GetFullGruppoByCode(_codeItemSelected).Denominazione
                                CType(_chiamante, A090_StampeAnagrafiche).BufferRicerca = app
                            End If


                        ' Fornitori serves six caller forms. The article and package forms get the
                        ' grid description, the report forms a looked-up pair, and A040_Fornitori
                        ' and A110_Ordini receive the result of a lookup by code.
                        Case ValueCallerToReturned.Fornitori


                            If _modToOpen = ModalityQuery.IncrementoQuantita Then
                                CType(_chiamante, A030_ArticoliAnagrafica).Fornitore = _descrizioneItemSelected
                            ElseIf _modToOpen = ModalityQuery.Anagrafica Then
                                ' A040_Fornitori receives the result of GetFullFornitoreByCode.
                                ' The order form below uses GetFornitoreByCode, a different
                                ' lookup.
                                CType(_chiamante, A040_Fornitori).Fornitore = GetFullFornitoreByCode(_codeItemSelected)

                            ElseIf _modToOpen = ModalityQuery.GestioneOrdini Then
                                CType(_chiamante, A110_Ordini).Fornitore = GetFornitoreByCode(_codeItemSelected)
                                ' The button caption is looked up through _DG by key. Deleting is
                                ' disabled once a supplier has been chosen for the order.
                                CType(_chiamante, A110_Ordini)._bnInserisci.Text = _DG("00520576")
                                CType(_chiamante, A110_Ordini)._bnCancella.Enabled = False

                            ElseIf _modToOpen = ModalityQuery.Confezioni Then
                                ' The package form receives only the supplier's description, as
                                ' the article form does.
                                CType(_chiamante, A027_Confezioni).Fornitore = _descrizioneItemSelected
                            ElseIf _modToOpen = ModalityQuery.StampeStatistiche Then
                                Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                app.Codice = GetFullFornitoreByCode(_codeItemSelected).Codice
                                app.Descrizione = GetFullFornitoreByCode(_codeItemSelected).Denominazione
                                CType(_chiamante, A091_StampeStatistiche).BufferRicerca = app

                            ElseIf _modToOpen = ModalityQuery.STAMPECUSTOMER_LISTINO_ARTICOLI_DA_PRENDERE_ORDINI Then
                                Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                app.Codice = GetFullFornitoreByCode(_codeItemSelected).Codice
                                app.Descrizione = GetFullFornitoreByCode(_codeItemSelected).Denominazione
                                CType(_chiamante, A090_StampeAnagrafiche).BufferRicerca = app
                            End If


                        ' Unlike Categorie, Gruppi and Fornitori, the report modes here pass the
                        ' grid's code and description directly, with no lookup.
                        Case ValueCallerToReturned.Marche
                            If _modToOpen = ModalityQuery.IncrementoQuantita Then
                                CType(_chiamante, A030_ArticoliAnagrafica).Marca = _descrizioneItemSelected

                            ElseIf _modToOpen = ModalityQuery.StampeStatistiche Then
                                Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                app.Codice = _codeItemSelected
                                app.Descrizione = _descrizioneItemSelected
                                CType(_chiamante, A091_StampeStatistiche).BufferRicerca = app

                            ElseIf _modToOpen = ModalityQuery.STAMPECUSTOMER_LISTINO_ARTICOLI_DA_PRENDERE_ORDINI Then
                                Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                app.Codice = _codeItemSelected
                                app.Descrizione = _descrizioneItemSelected
                                CType(_chiamante, A090_StampeAnagrafiche).BufferRicerca = app

                            Else
                                ' Any mode not listed above is treated as the brand form
                                ' A034_Marche.
                                CType(_chiamante, A034_Marche).Marca = GetFullMarcaByCode(_codeItemSelected)
                            End If


                        Case ValueCallerToReturned.Articoli
                            If _modToOpen = ModalityQuery.IncrementoQuantita Then

                                ' The quantity and supplier buttons are enabled only after an
                                ' article has been loaded.
                                CType(_chiamante, A030_ArticoliAnagrafica).Articolo = GetArticoloFromCode(_codeItemSelected)
                                CType(_chiamante, A030_ArticoliAnagrafica)._bnQta.Enabled = True
                                CType(_chiamante, A030_ArticoliAnagrafica)._bnArtFornitore.Enabled = True

                            ElseIf _modToOpen = ModalityQuery.Giacenze Then
                                ' Both stock figures are fetched by the same code before any field
                                ' of A038_Giacenze changes, so a failing lookup leaves that form
                                ' as it was.
                                Dim qtaSingoloArticolo As Double = GetGiacenzaArticolo(_codeItemSelected)
                                Dim qtaArticoloInConfezione As Double = GetGiacenzaArticoloInConfezioni(_codeItemSelected)

                                ' Articolo receives the bare code string here, not a record as in
                                ' the other article modes.
                                CType(_chiamante, A038_Giacenze).Articolo = _codeItemSelected
                                ' The Double is turned into text by implicit conversion using the
                                ' current culture. The total below uses ToString.
                                CType(_chiamante, A038_Giacenze)._txtQtaSingolo.Text =
                                    qtaSingoloArticolo
                                CType(_chiamante, A038_Giacenze)._txtQtaInConfezioni.Text =
                                    qtaArticoloInConfezione
                                ' The total is the single-unit stock plus the stock held in
                                ' packages. For example, 3 + 12 shows 15, while QuantitaArticolo
                                ' below receives only the 3.
                                CType(_chiamante, A038_Giacenze)._txtQtaTotaleArticoli.Text =
                                    (qtaSingoloArticolo + qtaArticoloInConfezione).ToString()
                                CType(_chiamante, A038_Giacenze).QuantitaArticolo = qtaSingoloArticolo
                                ' The label shows the description taken from the clicked grid row.
                                CType(_chiamante, A038_Giacenze)._lblDescrizioneArticolo.Text =
                                    _descrizioneItemSelected
                            ElseIf _modToOpen = ModalityQuery.GestioneOrdini Then
                                ' Substring(0, 2) throws on codes shorter than two characters. A
                                ' code that starts with CARATTERE_INIZIALE_CODICE_ARTICOLO_SINGOLO
                                ' is loaded as a single article. Any other code is loaded as a
                                ' package, and both lookups use _filtroRicerca as the supplier.
                                If _codeItemSelected.Substring(0, 2).Equals(CARATTERE_INIZIALE_CODICE_ARTICOLO_SINGOLO) Then
                                    ' The prefix test compares the first two characters with the
                                    ' constant exactly and case-sensitively. A code whose first
                                    ' two characters equal the constant sets Articolo; anything
                                    ' else, including a case variant, sets Confezione.
                                    CType(_chiamante, A110_Ordini).Articolo =
                                        GetArticoloFromCodeAndFornitore(_codeItemSelected, _filtroRicerca)
                                Else
                                    ' The package lookup also takes _filtroRicerca, so the package
                                    ' is resolved for the supplier the search was filtered by.
                                    CType(_chiamante, A110_Ordini).Confezione =
                                        GetFullConfezioneByCodeAndFornitore(_codeItemSelected, _filtroRicerca)
                                End If
                            ElseIf _modToOpen = ModalityQuery.StampeStatistiche Then
                                ' Same prefix rule as in GestioneOrdini: a single article or a
                                ' package decides which lookup supplies the description.
                                If _codeItemSelected.Substring(0, 2).Equals(CARATTERE_INIZIALE_CODICE_ARTICOLO_SINGOLO) Then
                                    ' For a single article the description comes from the article
                                    ' record, and for a package from the package record. In both
                                    ' branches Codice is the grid code.
                                    Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                    app.Codice = _codeItemSelected

                                    app.Descrizione = GetArticoloFromCode(_codeItemSelected).Denominazione
                                    CType(_chiamante, A091_StampeStatistiche).BufferRicerca = app
                                Else
                                    Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                    app.Codice = _codeItemSelected
                                    app.Descrizione = GetConfezioneByCode(_codeItemSelected).Denominazione
                                    CType(_chiamante, A091_StampeStatistiche).BufferRicerca = app
                                End If
                            ElseIf _modToOpen = ModalityQuery.STAMPECUSTOMER_LISTINO_ARTICOLI_DA_PRENDERE_ORDINI Then
                                ' This is the same split as the StampeStatistiche branch, with
                                ' A090_StampeAnagrafiche as the target.
                                If _codeItemSelected.Substring(0, 2).Equals(CARATTERE_INIZIALE_CODICE_ARTICOLO_SINGOLO) Then
                                    Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                    app.Codice = _codeItemSelected
                                    app.Descrizione = GetArticoloFromCode(_codeItemSelected).Denominazione
                                    CType(_chiamante, A090_StampeAnagrafiche).BufferRicerca = app
                                Else
                                    Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                    app.Codice = _codeItemSelected
                                    app.Descrizione = GetConfezioneByCode(_codeItemSelected).Denominazione
                                    CType(_chiamante, A090_StampeAnagrafiche).BufferRicerca = app
                                End If
                            ElseIf _modToOpen = ModalityQuery.MULTIFORNITORI_ARTICOLI Then
                                ' A031_Multifornitori receives the same code-and-description pair
                                ' through its own BufferRicerca.
                                If _codeItemSelected.Substring(0, 2).Equals(CARATTERE_INIZIALE_CODICE_ARTICOLO_SINGOLO) Then
                                    Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                    app.Codice = _codeItemSelected
                                    app.Descrizione = GetArticoloFromCode(_codeItemSelected).Denominazione
                                    CType(_chiamante, A031_Multifornitori).BufferRicerca = app
                                Else
                                    Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                    app.Codice = _codeItemSelected
                                    app.Descrizione = GetConfezioneByCode(_codeItemSelected).Denominazione
                                    CType(_chiamante, A031_Multifornitori).BufferRicerca = app
                                End If

                            ElseIf _modToOpen = ModalityQuery.GestioneBarcode Then

                                ' The barcode form gets the article record returned for the
                                ' clicked code.
                                CType(_chiamante, A033_GestioneBarcodes).Articolo =
                                    GetArticoloFromCode(_codeItemSelected)
                            ElseIf _modToOpen = ModalityQuery.NuoviarticolidaSyntesis Then
                                ' In this mode the selected article goes into the article form's
                                ' CopiaArticolo, not its Articolo.
                                CType(_chiamante, A030_ArticoliAnagrafica).CopiaArticolo =
                                    GetArticoloFromCode(_codeItemSelected)

                            ElseIf _modToOpen = ModalityQuery.VenditaLibera Then
                                ' VenditaLibera receives only the code string, not a record.
                                CType(_chiamante, A017_VenditaLibera).articoloRicercato = _codeItemSelected

                            ElseIf _modToOpen = ModalityQuery.ARTICOLI_IN_LISTINO Then
                                ' The price-list form gets the article record. In the same mode,
                                ' the Confezioni case sets this form's Confezione instead.
                                CType(_chiamante, A022_Listini).Articolo = GetArticoloFromCode(_codeItemSelected)
                            End If

                        Case ValueCallerToReturned.OrdiniRicevuti
                            ' The order code goes to A111_OrdiniRicevuti whatever the value of
                            ' _modToOpen.
                            CType(_chiamante, A111_OrdiniRicevuti).Ordine = _codeItemSelected


                        ' A barcode selection reaches three forms in three shapes: a code string
                        ' property, a control's Text, and the result of GetFullCodiceABarreByCode.
                        Case ValueCallerToReturned.CodiceABarre

                            If _modToOpen = ModalityQuery.IncrementoQuantita Then

                                CType(_chiamante, A030_ArticoliAnagrafica).Barre = _codeItemSelected
                            ElseIf _modToOpen = ModalityQuery.Confezioni Then
                                ' Here the code goes straight into the Text of the package form's
                                ' Barre control rather than through a property.
                                CType(_chiamante, A027_Confezioni).Barre.Text = _codeItemSelected

                            ElseIf _modToOpen = ModalityQuery.GestioneBarcode Then

                                CType(_chiamante, A033_GestioneBarcodes).CodiceBarre =
                                    GetFullCodiceABarreByCode(_codeItemSelected)
                            End If


                        ' Settori hands back a looked-up code and denomination to the two report
                        ' forms, and each field runs the lookup again.
                        Case ValueCallerToReturned.Settori

                            If _modToOpen = ModalityQuery.ACQUISTALBUM Then

                            ElseIf _modToOpen = ModalityQuery.StampeStatistiche Then
                                Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                app.Codice = GetFullSettoreByCode(_codeItemSelected).Codice
                                app.Descrizione = GetFullSettoreByCode(_codeItemSelected).Denominazione
                                CType(_chiamante, A091_StampeStatistiche).BufferRicerca = app

                            ElseIf _modToOpen = ModalityQuery.STAMPECUSTOMER_LISTINO_ARTICOLI_DA_PRENDERE_ORDINI Then
                                Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                app.Codice = GetFullSettoreByCode(_codeItemSelected).Codice
                                app.Descrizione = GetFullSettoreByCode(_codeItemSelected).Denominazione
                                CType(_chiamante, A090_StampeAnagrafiche).BufferRicerca = app

                            End If

                        ' There is no mode check here. The caller must be A061_Pagamenti in every
                        ' mode, or the cast throws.
                        Case ValueCallerToReturned.TipologiePagamento

                            CType(_chiamante,
                                  A061_Pagamenti).TipologiePagamenti = GetFullTipologiaPagamentoByCode(_codeItemSelected)

                        ' Like TipologiePagamento, Vettori expects the caller to be A044_Vettori
                        ' whatever _modToOpen holds.
                        Case ValueCallerToReturned.Vettori

                            CType(_chiamante, A044_Vettori).Vettore = GetFullVettoreByCode(_codeItemSelected)

                        ' Clienti gives A041_Clienti, A131_FatturazioneDifferita and
                        ' A084_StampaCards the result of GetFullClienteByCode. The statistics form
                        ' gets only the grid pair.
                        Case ValueCallerToReturned.Clienti
                            If _modToOpen = ModalityQuery.GestioneClienti Then
                                CType(_chiamante, A041_Clienti).Cliente = GetFullClienteByCode(_codeItemSelected)
                            ElseIf _modToOpen = ModalityQuery.StampeStatistiche Then
                                Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                app.Codice = _codeItemSelected
                                app.Descrizione = _descrizioneItemSelected
                                CType(_chiamante, A091_StampeStatistiche).BufferRicerca = app
                            ElseIf _modToOpen = ModalityQuery.FatturazioneDifferita Then
                                CType(_chiamante, A131_FatturazioneDifferita).Cliente = GetFullClienteByCode(_codeItemSelected)
                            ElseIf _modToOpen = ModalityQuery.StampaCards Then
                                CType(_chiamante, A084_StampaCards).Cliente = GetFullClienteByCode(_codeItemSelected)
                            End If


                        ' In GestioneOperatori the operator form gets the lookup result. The
                        ' report mode takes only the denomination from the same lookup.
                        Case ValueCallerToReturned.Operatori

                            If _modToOpen = ModalityQuery.GestioneOperatori Then
                                CType(_chiamante, A023_Operatori).Operatore = GetFullOperatoreByCode(_codeItemSelected)
                            ElseIf _modToOpen = ModalityQuery.IncrementoQuantita Then
                                ' In this mode the article description, not an operator, is
                                ' written to the operator form's text box.
                                CType(_chiamante, A023_Operatori)._txtArticolo.Text = GetArticoloFromCode(_codeItemSelected).Denominazione
                            ElseIf _modToOpen = ModalityQuery.StampeStatistiche Then
                                Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                app.Codice = _codeItemSelected
                                ' Codice here is the grid code, while the description comes from
                                ' the operator lookup.
                                app.Descrizione = GetFullOperatoreByCode(_codeItemSelected).denominazione
                                CType(_chiamante, A091_StampeStatistiche).BufferRicerca = app
                            End If


                        Case ValueCallerToReturned.Turni

                            If _modToOpen = ModalityQuery.StampeStatistiche Then
                                Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                app.Codice = _codeItemSelected
                                app.Descrizione = _descrizioneItemSelected
                                CType(_chiamante, A091_StampeStatistiche).BufferRicerca = app
                            Else
                                ' Any mode other than StampeStatistiche is treated as the shift
                                ' form A063_Turni.
                                CType(_chiamante, A063_Turni).turni = GetFullTurnobycode(_codeItemSelected)
                            End If

                        ' Packages go to four forms. A030_ArticoliAnagrafica receives
                        ' GetQuantitaForConfezioneByCode, and the other three receive
                        ' GetConfezioneByCode.
                        Case ValueCallerToReturned.Confezioni

                            If _modToOpen = ModalityQuery.IncrementoQuantita Then
                                Dim confezione As New ElriTor.Values.ConfezioneQuantita
                                confezione = GetQuantitaForConfezioneByCode(_codeItemSelected)
                                CType(_chiamante, A030_ArticoliAnagrafica).Confezione = confezione
                            ElseIf _modToOpen = ModalityQuery.GestioneBarcode Then
                                CType(_chiamante, A033_GestioneBarcodes).Confezione =
                                    GetConfezioneByCode(_codeItemSelected)

                            ElseIf _modToOpen = ModalityQuery.ARTICOLI_IN_LISTINO Then
                                CType(_chiamante, A022_Listini).Confezione = GetConfezioneByCode(_codeItemSelected)
                            Else

                                ' Any mode not listed above is treated as the package form
                                ' A027_Confezioni.
                                CType(_chiamante, A027_Confezioni).Confezione = GetConfezioneByCode(_codeItemSelected)
                            End If


                        ' There is no mode check here. The caller must be A024_TipologieOperatori
                        ' whatever _modToOpen holds.
                        Case ValueCallerToReturned.TipologieOperatori

                            CType(_chiamante,
                                  A024_TipologieOperatori).tipologiaoperatore =
                                GETFULL_tipologiaOperatore(_codeItemSelected)


                        Case ValueCallerToReturned.banche
                            If _modToOpen = ModalityQuery.IncrementoQuantita Then
                                ' The bank lookups here pass an empty second argument. The else
                                ' branch uses GetbancaFromCode instead.
                                CType(_chiamante, A041_Clienti).Banca = getfullbancabycode(_codeItemSelected, "")
                            ElseIf _modToOpen = ModalityQuery.Anagrafica Then
                                CType(_chiamante, A040_Fornitori).Banca = getfullbancabycode(_codeItemSelected, "")
                            ElseIf _modToOpen = ModalityQuery.VENDITA_BUONO_PASTO Then
                                CType(_chiamante, A043_EmittentiBuoniPasto).Banca = getfullbancabycode(_codeItemSelected, "")
                            ElseIf _modToOpen = ModalityQuery.GestioneBuoniPasto Then
                                CType(_chiamante, B018_SelezioneBuoniPastoEmittenti).Banca = getfullbancabycode(_codeItemSelected, "")
                            Else
                                ' Any mode not listed above is treated as the bank form
                                ' A060_Banche.
                                CType(_chiamante, A060_Banche).banca = GetbancaFromCode(_codeItemSelected)
                            End If


                        Case ValueCallerToReturned.agenzie
                            If _modToOpen = ModalityQuery.IncrementoQuantita Then
                                ' The agency lookups pass two empty extra arguments.
                                ' GestioneAgenzie alone uses GetAgenziaforlist.
                                CType(_chiamante, A041_Clienti).Agenzia = getfullagenziabycode(_codeItemSelected, "", "")
                            ElseIf _modToOpen = ModalityQuery.Anagrafica Then
                                CType(_chiamante, A040_Fornitori).Agenzia = getfullagenziabycode(_codeItemSelected, "", "")
                            ElseIf _modToOpen = ModalityQuery.GestioneAgenzie Then
                                ' In GestioneAgenzie the agency goes to the bank form A060_Banche,
                                ' not to A065_Agenzie.
                                CType(_chiamante, A060_Banche).Agenzia = GetAgenziaforlist(_codeItemSelected)
                            ElseIf _modToOpen = ModalityQuery.VENDITA_BUONO_PASTO Then
                                CType(_chiamante, A043_EmittentiBuoniPasto).Agenzia = getfullagenziabycode(_codeItemSelected, "", "")
                            ElseIf _modToOpen = ModalityQuery.GestioneBuoniPasto Then
                                CType(_chiamante, B018_SelezioneBuoniPastoEmittenti).Agenzia = getfullagenziabycode(_codeItemSelected, "", "")
                            Else
                                ' Any mode not listed above is treated as the agency form
                                ' A065_Agenzie.
                                CType(_chiamante, A065_Agenzie).Agenzia = getfullagenziabycode(_codeItemSelected, "", "")
                            End If

                        ' Valute has no mode check either, so the caller must be A062_Valute.
                        Case ValueCallerToReturned.Valute
                            CType(_chiamante, A062_Valute).Valuta = GetfullValutabycode(_codeItemSelected)

                        ' Visual Basic Case blocks do not fall through. A Fornitore value matches
                        ' this empty case and hands nothing back; only Codicefiscale reaches the
                        ' block below.
                        Case ValueCallerToReturned.Fornitore
                        Case ValueCallerToReturned.Codicefiscale
                            ' In ACQUISTALBUM the code and description are written straight into
                            ' the two text boxes of A031_Multifornitori.
                            If _modToOpen = ModalityQuery.ACQUISTALBUM Then
                                CType(_chiamante, A031_Multifornitori)._txtCodArticolo.Text = _codeItemSelected
                                CType(_chiamante, A031_Multifornitori)._txtDescrizioneArticolo.Text = _descrizioneItemSelected
                            ElseIf _modToOpen = ModalityQuery.IncrementoQuantita Then

                            End If

                        ' postazioni answers only the statistics mode, with the grid code and the
                        ' denomination from GetFullPostazioneByCode.
                        Case ValueCallerToReturned.postazioni
                            If _modToOpen = ModalityQuery.StampeStatistiche Then
                                Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                app.Codice = _codeItemSelected
                                app.Descrizione = GetFullPostazioneByCode(_codeItemSelected).denominazione
                                CType(_chiamante, A091_StampeStatistiche).BufferRicerca = app
                            End If

                        ' Aliquote hands either report form the grid code together with the
                        ' denomination from GetFullAliquotaByCode.
                        Case ValueCallerToReturned.Aliquote
                            If _modToOpen = ModalityQuery.StampeStatistiche Then
                                Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                app.Codice = _codeItemSelected
                                app.Descrizione = GetFullAliquotaByCode(_codeItemSelected).denominazione
                                CType(_chiamante, A091_StampeStatistiche).BufferRicerca = app

                            ElseIf _modToOpen = ModalityQuery.STAMPECUSTOMER_LISTINO_ARTICOLI_DA_PRENDERE_ORDINI Then
                                Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                app.Codice = _codeItemSelected
                                app.Descrizione = GetFullAliquotaByCode(_codeItemSelected).denominazione
                                CType(_chiamante, A090_StampeAnagrafiche).BufferRicerca = app
                            End If


                        ' Listini passes the grid pair unchanged to both report forms.
                        Case ValueCallerToReturned.Listini

                            If _modToOpen = ModalityQuery.StampeStatistiche Then

                                Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                app.Codice = _codeItemSelected
                                app.Descrizione = _descrizioneItemSelected
                                CType(_chiamante, A091_StampeStatistiche).BufferRicerca = app
                            ElseIf _modToOpen = ModalityQuery.STAMPECUSTOMER_LISTINO_ARTICOLI_DA_PRENDERE_ORDINI Then
                                Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                app.Codice = _codeItemSelected
                                app.Descrizione = _descrizioneItemSelected
                                CType(_chiamante, A090_StampeAnagrafiche).BufferRicerca = app
                            End If


                        Case ValueCallerToReturned.RicercaDDT
                            ' In any mode other than RicercaDDT this case writes nothing to the
                            ' caller.
                            If _modToOpen = ModalityQuery.RicercaDDT Then
                                ' These three values come only from the DDT_ORDINI_INTERNI columns
                                ' read above. Other tables leave them as they were.
                                CType(_chiamante, A111_OrdiniRicevuti).codiceDDTs = _codeItemSelected
                                CType(_chiamante, A111_OrdiniRicevuti).codiceOrdines = _codOrdine
                                CType(_chiamante, A111_OrdiniRicevuti).dataDDTs = _dataDDT
                            End If

                        Case ValueCallerToReturned.ddtemessi
                            If _modToOpen = ModalityQuery.Documentistica Then
                                ' The document cases pass nothing from the row directly. They rely
                                ' on _numeroDoc, _tipoDoc and _dataDoc, which were set from the
                                ' clicked row.
                                CType(_chiamante, A130_Documentistica).DdtEmessi = GetIntestazioneDocumentoForResearch()
                            End If
                        ' Each document case writes a different property of A130_Documentistica
                        ' but calls the same header lookup. Which property is filled therefore
                        ' depends on _valueToReturn alone.
                        Case ValueCallerToReturned.fattureemesse
                            If _modToOpen = ModalityQuery.Documentistica Then
                                CType(_chiamante, A130_Documentistica).FattureEmesse = GetIntestazioneDocumentoForResearch()
                            End If
                        Case ValueCallerToReturned.AttestatiEmessi
                            If _modToOpen = ModalityQuery.Documentistica Then
                                CType(_chiamante, A130_Documentistica).AttestatiEmessi = GetIntestazioneDocumentoForResearch()
                            End If
                        Case ValueCallerToReturned.ricevute
                            If _modToOpen = ModalityQuery.Documentistica Then
                                CType(_chiamante, A130_Documentistica).RicevuteEmesse = GetIntestazioneDocumentoForResearch()
                            End If
                        Case ValueCallerToReturned.u88pat
                            If _modToOpen = ModalityQuery.Documentistica Then
                                CType(_chiamante, A130_Documentistica).U88Pat = GetIntestazioneDocumentoForResearch()
                            End If
                        Case ValueCallerToReturned.Cartevalori
                            If _modToOpen = ModalityQuery.Documentistica Then
                                CType(_chiamante, A130_Documentistica).CarteValori = GetIntestazioneDocumentoForResearch()
                            End If

                        ' The issuer goes to A043_EmittentiBuoniPasto or
                        ' A132_FatturazioneBuoniPasto depending on the mode, and both go through
                        ' the same lookup.
                        Case ValueCallerToReturned.EmittentiBuoniPasto

                            If _modToOpen = ModalityQuery.VENDITA_BUONO_PASTO Then
                                CType(_chiamante, A043_EmittentiBuoniPasto).EmittenteBuoniPasto = getEmittenteBuoniPastobycode(_codeItemSelected)

                            ElseIf _modToOpen = ModalityQuery.FATTURAZIONE_BUONI_PASTO Then
                                CType(_chiamante, A132_FatturazioneBuoniPasto).Emettitore = getEmittenteBuoniPastobycode(_codeItemSelected)
                            End If


                        Case ValueCallerToReturned.RiferimentoOrdine

                            If _modToOpen = ModalityQuery.FatturazioneOrdine Then

                            End If


                        Case ValueCallerToReturned.Codiceabarreletto

                            If _modToOpen = ModalityQuery.StampeStatistiche Then
                                Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                ' Codice is the barcode itself, and the description is built from
                                ' it rather than looked up.
                                app.Codice = _codeItemSelected
                                ' The description is the _DG text followed by the barcode itself.
                                app.Descrizione = _DG("00520577") + _codeItemSelected
                                CType(_chiamante, A091_StampeStatistiche).BufferRicerca = app

                            End If


                        ' For ARTICOLI_EDICOLA the code was read from CODICEINFORETE, so this
                        ' lookup receives that value.
                        Case ValueCallerToReturned.ArticoloEdicola

                            If _modToOpen = ModalityQuery.AnagraficaEdicola Then
                                CType(_chiamante, A050_AnagraficaEdicola).ArticoloEdicola =
                                    GetArticolo_EdicolaFromCode(_codeItemSelected)
                            End If


                        ' composizioneCustomer passes the grid pair to the statistics form only.
                        Case ValueCallerToReturned.composizioneCustomer
                            If _modToOpen = ModalityQuery.StampeStatistiche Then
                                Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                app.Codice = _codeItemSelected
                                app.Descrizione = _descrizioneItemSelected
                                CType(_chiamante, A091_StampeStatistiche).BufferRicerca = app

                            End If

                        ' A032_ArticoliComposti has two slots. ACQUISTALBUM fills the parent and
                        ' ArticoliComposti fills a child, each through its own lookup.
                        Case ValueCallerToReturned.ArticoloComposto

                            If _modToOpen = ModalityQuery.ACQUISTALBUM Then
                                CType(_chiamante, A032_ArticoliComposti).ArticoloCompostoPadre =
                                    GetFullArticoloCompostoPadreByCode(_codeItemSelected)
                            ElseIf _modToOpen = ModalityQuery.ArticoliComposti Then
                                CType(_chiamante, A032_ArticoliComposti).ArticoloCompostoFiglio =
                                    GetFullArticoloCompostoFiglioByCode(_codeItemSelected)
                            End If

                        ' Reparti and Testate share one block and pass the grid pair only to
                        ' A090_StampeAnagrafiche.
                        Case ValueCallerToReturned.Reparti, ValueCallerToReturned.Testate
                            If _modToOpen = ModalityQuery.STAMPECUSTOMER_LISTINO_ARTICOLI_DA_PRENDERE_ORDINI Then
                                Dim app As ElriTor.Values.RisultatiRicercaGenerica
                                app.Codice = _codeItemSelected
                                app.Descrizione = _descrizioneItemSelected
                                CType(_chiamante, A090_StampeAnagrafiche).BufferRicerca = app
                            End If

                        ' Comuni answers only GestioneComuni, with the result of
                        ' GetFullComuneByCode.
                        Case ValueCallerToReturned.Comuni

                            If _modToOpen = ModalityQuery.GestioneComuni Then
                                CType(_chiamante, A064_Comuni).Comune = GetFullComuneByCode(_codeItemSelected)

                            End If

                        ' This case casts the caller to A091_StampeStatistiche without checking
                        ' _modToOpen.
                        Case ValueCallerToReturned.LogModalitaDiPagamento
                            Dim app As ElriTor.Values.RisultatiRicercaGenerica
                            app.Codice = _codeItemSelected
                            app.Descrizione = _descrizioneItemSelected
                            CType(_chiamante, A091_StampeStatistiche).BufferRicerca = app

                        ' The beach customer goes to SpiaggiaContatti or SpiaggiaPrenotazioni
                        ' depending on the mode, and both use the same lookup.
                        Case ValueCallerToReturned.SpiaggiaContatti

                            If _modToOpen = ModalityQuery.SpiaggiaContatti Then
                                CType(_chiamante, SpiaggiaContatti).ClienteSpiaggia =
                                    GetFullClienteSpiaggiaByCode(_codeItemSelected)

                            ElseIf _modToOpen = ModalityQuery.SpiaggiaPrenotazioni_Contatti Then
                                CType(_chiamante, SpiaggiaPrenotazioni).ClienteSpiaggia =
                                    GetFullClienteSpiaggiaByCode(_codeItemSelected)

                            End If

                        ' Each remaining beach case answers a single mode and sets one property on
                        ' its own form.
                        Case ValueCallerToReturned.SpiaggiaAccessori

                            If _modToOpen = ModalityQuery.SpiaggiaAccessori Then
                                CType(_chiamante, SpiaggiaAccessori).AccessorioSpiaggia =
                                    GetFullAccessorioSpiaggiaByCode(_codeItemSelected)
                            End If

                        Case ValueCallerToReturned.SpiaggiaStagioni
                            If _modToOpen = ModalityQuery.SpiaggiaStagioni Then
                                CType(_chiamante, SpiaggiaStagioni).StagioneSpiaggia =
                                    GetFullStagioneSpiaggiaByCode(_codeItemSelected)
                            End If

                        Case ValueCallerToReturned.SpiaggiaOmbrelloni
                            ' The umbrella, cabin and site cases share the SpiaggiaOggetti mode,
                            ' so _valueToReturn alone picks which of the three properties of
                            ' SpiaggiaOggetti is set.
                            If _modToOpen = ModalityQuery.SpiaggiaOggetti Then
                                CType(_chiamante, SpiaggiaOggetti).OmbrelloneSpiaggia =
                                    GetFullOmbrelloneSpiaggiaByCode(_codeItemSelected)
                            End If

                        Case ValueCallerToReturned.SpiaggiaCabine
                            If _modToOpen = ModalityQuery.SpiaggiaOggetti Then
                                CType(_chiamante, SpiaggiaOggetti).CabinaSpiaggia =
                                    GetFullCabinaSpiaggiaByCode(_codeItemSelected)
                            End If

                        Case ValueCallerToReturned.SpiaggiaSiti
                            If _modToOpen = ModalityQuery.SpiaggiaOggetti Then
                                CType(_chiamante, SpiaggiaOggetti).SitoSpiaggia =
                                    GetFullSitoSpiaggiaByCode(_codeItemSelected)
                            End If

                        Case ValueCallerToReturned.SpiaggiaPrenotazioni
                            If _modToOpen = ModalityQuery.SpiaggiaPrenotazioni Then
                                CType(_chiamante, SpiaggiaPrenotazioni).PrenotazioneSpiaggia =
                                    GetFullPrenotazioneSpiaggiaByCode(_codeItemSelected)
                            End If

                        Case ValueCallerToReturned.SpiaggiaConvenzioni
                            If _modToOpen = ModalityQuery.SpiaggiaConvenzioni Then
                                CType(_chiamante, SpiaggiaConvenzioni).ConvenzioneSpiaggia =
                                    GetFullConvenzioneSpiaggiaByCode(_codeItemSelected)
                            End If

                    End Select

                End If

            End If

            ' Only the tables named in this chain keep the window open after a click:
            ' DDT_ORDINI_INTERNI, DDT_EMESSI, FATTURE_EMESSE, RICEVUTE, U88_PATENTINO,
            ' VENDITECARTEVALORI, CORRISPETTIVONONRISCOSSO and SCONTRINOPARLANTE. Every other
            ' table closes the window here, so a new table that should stay open must be added to
            ' this chain.
            If Not _nomeTabella.Equals("DDT_ORDINI_INTERNI") Then
                If Not _nomeTabella.Equals("DDT_EMESSI") Then
                    If Not _nomeTabella.Equals("FATTURE_EMESSE") Then
                        If Not _nomeTabella.Equals("RICEVUTE") Then
                            If Not _nomeTabella.Equals("U88_PATENTINO") Then
                                If Not _nomeTabella.Equals("VENDITECARTEVALORI") Then
                                    ' CORRISPETTIVONONRISCOSSO is not in the column-reading chain
                                    ' above, so its rows are read by the final Else branch and
                                    ' must carry CODICE and Denominazione columns.
                                    If Not _nomeTabella.Equals("CORRISPETTIVONONRISCOSSO") Then
                                        If Not _nomeTabella.Equals("SCONTRINOPARLANTE") Then
                                            ' Close also runs for a data source that is not a
                                            ' DataTable. In that case nothing is handed to the
                                            ' caller.
                                            Close()
                                            ' Exit Sub ends the handler right after Close. The DDT
                                            ' block below would not match these tables anyway.
                                            Exit Sub
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

            End If

            ' For DDT_ORDINI_INTERNI, a table with more than one row previews the chosen note
            ' through visualizzaDDT and keeps the window open for another pick. A single-row table
            ' only sets stampaDDT and closes, and the caller does the printing.
            If _nomeTabella.Equals("DDT_ORDINI_INTERNI") Then
                ' Only the table's row count chooses the path here. It does not matter whether
                ' this click actually read a row.
                If activeMoreItem Then
                    ' The wait cursor covers only the preview call, and Cursor.Current goes back
                    ' to the default as soon as that call returns.
                    Windows.Forms.Cursor.Current = Cursors.WaitCursor

                    ' The three arguments are the values read from a DDT_ORDINI_INTERNI row. In
                    ' the RicercaDDT case they were also stored on the caller's codiceDDTs,
                    ' codiceOrdines and dataDDTs.
                    CType(_chiamante, A111_OrdiniRicevuti).visualizzaDDT(_codeItemSelected, _codOrdine, _dataDDT)

                    Windows.Forms.Cursor.Current = Cursors.Default
                Else
                    ' The flag is set before Me.Close, so it is already True when the window
                    ' closes.
                    CType(_chiamante, A111_OrdiniRicevuti).stampaDDT = True
                    ' For DDT_ORDINI_INTERNI this is the only place the window closes; the preview
                    ' path leaves it open.
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            ' Any failure above ends up here: a missing column, a DBNull passed to CStr, CInt or
            ' CDate, a caller of an unexpected form type, or a code shorter than two characters.
            ' Because the exception skips every Close call, the window stays open after the
            ' message.
            MSG_ERR(TraceErr(ex, _VG_errRoot, String.Empty, String.Empty, _VG_errMode), True)
        End Try
    End Sub


End Class
