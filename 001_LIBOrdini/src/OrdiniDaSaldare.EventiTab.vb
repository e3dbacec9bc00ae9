' Event handlers for a user control whose tabs work on purchase orders still to be settled, held
' in the ORDINI_DA_SALDARE table of _ds. Clicking a row in the header grid loads that order's
' supplier, number, creation time and payment description and stores its table index in
' _rowOrdini. The barcode, unit-change, tab-switch and totals code then read the same row through
' that index. Switching tab resets the selection state and relabels the parent's insert, delete,
' move and cancel buttons, which are looked up by name in Parent.Controls, so the control must sit
' directly inside a parent that owns them. Each database call reopens the shared _conn and passes
' it to CheckConnection in a Finally block.
Imports ElriTor


Partial Public Class OrdiniDaSaldare
    Inherits System.Windows.Forms.UserControl


#Region "variables"
#End Region


    ''' <summary>
    ''' On Enter, looks up the article by the typed barcode for the current order's supplier. It
    ''' acts only when an order is selected in the insert combo. The supplier is read from the row
    ''' at _rowOrdini, and the tab-1 switch sets that combo's SelectedIndex to _rowOrdini.
    ''' </summary>
    Private Sub _txtBarcodeArticolo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtBarcodeArticolo.KeyDown
        Try
            If e.KeyCode = Keys.Enter And Not _cmbInsertOrdineSelezionato.SelectedIndex = -1 Then
                Dim DenFornitore As String
                DenFornitore = Me._ds.Tables("ORDINI_DA_SALDARE").Rows(Me._rowOrdini).Item("DENOMINAZIONEFORNITORE").ToString
                MetodiVari.ExtractArticoloByBarcode(Me, Me._txtBarcodeArticolo.Text, DenFornitore, _codArticle, TAB_NAME_DASALDARE)
            End If
        Catch ex As Exception
            ' Errors are traced and shown to the user rather than rethrown, so a failed lookup
            ' leaves the form as it was.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the purchase price for the unit now chosen in _cmbUnita from the selected order
    ''' row and article. It does nothing while no order is selected (_rowOrdini = -1).
    ''' </summary>
    Private Sub _cmbUnita_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbUnita.SelectedIndexChanged
        Dim PrzAcqInUDM_Riordino As Double
        Try
            If _rowOrdini <> -1 Then
                PrzAcqInUDM_Riordino = Funzioni.CalcolaPrezzoUnitarioInUdmRiordino(Me._codArticle, Me._ds.Tables("ORDINI_DA_SALDARE"), _rowOrdini, _cmbUnita)
                WriteTextValue(Me._txtPrzAcq, PrzAcqInUDM_Riordino)
                ' The quantity is emptied so that a quantity typed for the previous unit is not
                ' kept next to the price of the new one.
                Me._txtQta.ResetText()
                Clear(_txtQta, False)
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Loads the clicked order's header into the form and marks it as the current order. The inner
    ''' Try shows any error. The outer Finally passes the connection to CheckConnection even on the
    ''' early Exit Sub below.
    ''' </summary>
    Private Sub _gridIntestazioni_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles _gridIntestazioni.MouseDown
        Dim myCmd As SqlClient.SqlCommand = Nothing
        Try
            Dim myHitTest As DataGrid.HitTestInfo
            Dim row As Integer
            Dim count As Integer
            'la tabella contenente gli ordini acquisto effettuati.
            Dim TableOrder As DataTable
            Dim param As SqlClient.SqlParameter
            Try
                ' The connection string is set on every call. SqlConnection only allows this while
                ' the connection is closed, so this depends on every earlier use having gone
                ' through CheckConnection.
                If IsNothing(_conn) Then
                    _conn = New SqlClient.SqlConnection
                End If
                _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.NEGOZIO)
                _conn.Open()

                'ottengo la hittest dell coordinate x e y del mouse
                myHitTest = Me._gridIntestazioni.HitTest(e.X, e.Y)

                'se non è stata calcata una colonna, esco
                If myHitTest.Column = -1 Then
                    ' Because it runs inside the outer Try, this exit still reaches the Finally
                    ' that handles the connection opened above.
                    Exit Sub
                End If

                'mi serve la riga sottoposta a click
                row = myHitTest.Row

                ' The type name is compared exactly, so only a plain DataTable source is handled.
                ' Any other source, such as a DataView, leaves the form untouched.
                If Me._gridIntestazioni.DataSource.GetType().ToString = "System.Data.DataTable" Then
                    'imposto la tabella puntata dalla griglia come GridTable
                    TableOrder = CType(Me._gridIntestazioni.DataSource, DataTable)

                    'ottengo il numero delle righe visualizzate dalla griglia.
                    count = TableOrder.DefaultView.Count

                    ' HitTest gives -1 outside data rows. Rows at or past the view's count are
                    ' skipped as well.
                    If row > -1 And row < count Then
                        ' The grid shows the table's default view, which may be sorted; map the
                        ' view row back to its index in the table.
                        row = TableOrder.Rows.IndexOf(TableOrder.DefaultView(row).Row)
                        WriteTextValue(Me._txtDenFornitore, TableOrder.Rows(row).Item("DENOMINAZIONEFORNITORE"))
                        WriteTextValue(Me._txtNOrd, TableOrder.Rows(row).Item("NUMEROORDINE"))
                        ' The date and time columns are joined with a space and parsed as one
                        ' value, using the current culture's date format.
                        Me._dtpDataCreazione.Value = Date.Parse(TableOrder.Rows(row).Item("DATACREAZIONE").ToString + " " + TableOrder.Rows(row).Item("ORARIOCREAZIONE").ToString)

                        ' The stored procedure turns the order's payment code, sent as a
                        ' 16-character NChar, into its description through the @denPagamento
                        ' output parameter.
                        myCmd = _conn.CreateCommand
                        myCmd.CommandType = CommandType.StoredProcedure
                        myCmd.CommandText = "SP_SELECT_TIPOLOGIEPAGAMENTI_BYCODE"
                        AddParameter(myCmd, "@code", ParameterDirection.Input, TableOrder.Rows.Item(row).Item("CODPAGAMENTO").ToString, SqlDbType.NChar, 16)
                        param = AddParameter(myCmd, "@denPagamento", ParameterDirection.Output, "", SqlDbType.NVarChar, 100)
                        myCmd.ExecuteNonQuery()
                        _cmbPagamenti.Text = param.Value.ToString

                        ' Once an order has been picked, the insert button is disabled, and the
                        ' delete and move buttons are enabled for that order.
                        CType(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Text = _DG("08060520")
                        CType(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Enabled = False
                        CType(Me.Parent.Controls(BOTTONE_CANCELLA), Button).Enabled = True
                        CType(Me.Parent.Controls(BOTTONE_SPOSTA_ORDINE), Button).Enabled = True
                        CType(Me.Parent.Controls(BOTTONE_ANNULLA), Button).Text = _DG("08060506")

                        ' The table index is stored, not the view index, because other handlers
                        ' read Rows(_rowOrdini) directly. For example, if a sort shows table row 5
                        ' first, clicking the top row stores 5.
                        _rowOrdini = row
                    End If
                End If
                ' Runs whether or not a data row was hit, but not after the early exit for a click
                ' outside any column.
                Clear(Me._txtDenFornitore, False)

            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            End Try
        Finally
            'chiusura della connessione al database.
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Branches on the tab control's SelectedIndex and records it in _selectedIndexOnTabControl.
    ''' Each case resets the matching selection fields and relabels the parent's four buttons for
    ''' that tab.
    ''' </summary>
    Private Sub _tabDaSaldare_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles _tabDaSaldare.Selecting
        Try
            Dim table As DataTable
            Dim tableListaOrdini As DataTable
            Select Case _tabDaSaldare.SelectedIndex
                Case 0
                    _selectedIndexOnTabControl = 0

                    Clear(_txtDenFornitore, True)
                    ' Both article row trackers go back to -1, so no article counts as selected
                    ' when tab 1 is next checked.
                    _rowUltArtIns = -1
                    _rowCurrListaArticoli = -1
                    _txtNOrdPrec.ReadOnly = True

                    CType(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Text = _DG("08060507")
                    CType(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Enabled = True
                    CType(Me.Parent.Controls(BOTTONE_CANCELLA), Button).Enabled = False
                    CType(Me.Parent.Controls(BOTTONE_ANNULLA), Button).Text = _DG("08060508")

                    ' The grid is filled only while _ds lacks the table, so the orders are loaded
                    ' once per dataset rather than on every visit to this tab.
                    If Not (_ds.Tables.Contains("ORDINI_DA_SALDARE")) Then
                        MetodiGriglie.PopolaGridFromDataTable("ORDINI_DA_SALDARE", Me._gridIntestazioni, Me._ds, _TablesAlreadyAdded)
                    End If
                    CType(Me.Parent.Controls(BOTTONE_SPOSTA_ORDINE), Button).Text = _DG("08060509")
                    CType(Me.Parent.Controls(BOTTONE_SPOSTA_ORDINE), Button).Enabled = True

                Case 1
                    _selectedIndexOnTabControl = 1

                    'controllo che l'ordine da saldare e l'articolo siano state selezionate.
                    If Me._rowOrdini > -1 And Me._rowCurrListaArticoli > -1 Then
                        CType(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Text = _DG("08060510")
                        CType(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Enabled = True
                        CType(Me.Parent.Controls(BOTTONE_CANCELLA), Button).Enabled = True
                        CType(Me.Parent.Controls(BOTTONE_ANNULLA), Button).Text = _DG("08060511")
                        Clear(_txtQta, False)
                    Else
                        Clear(_txtDenArticolo, True)
                        CType(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Text = _DG("08060512")
                        CType(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Enabled = True
                        CType(Me.Parent.Controls(BOTTONE_CANCELLA), Button).Enabled = False
                        Me._txtTotArticolo.Text = "0"
                    End If

                    ' The combo is refilled on each visit from the grid's current table, and the
                    ' article code held in _codeVoceCliente is blanked.
                    Me._cmbInsertOrdineSelezionato.Items.Clear()
                    Me._codeVoceCliente = ""

                    If Me._ds.Tables.Contains("ORDINI_DA_SALDARE") Then
                        'selezioni l'ultimo ordine creato
                        table = CType(Me._gridIntestazioni.DataSource, DataTable)
                        If table.Rows.Count > 0 Then
                            MetodiVari.LoadCombo(Me._cmbInsertOrdineSelezionato, table)
                            If _rowOrdini > -1 Then
                                ' This lands on the same order only if LoadCombo adds one item per
                                ' table row, in row order. _rowOrdini is a table index, not a view
                                ' index.
                                Me._cmbInsertOrdineSelezionato.SelectedIndex = _rowOrdini
                            Else
                                Me._cmbInsertOrdineSelezionato.Text = ""
                                Me._cmbInsertOrdineSelezionato.SelectedIndex = -1
                                Me._txtInsertTotOrdine.Text = "0.00"
                                Clear(_txtDenArticolo, True)
                            End If

                        End If
                    End If
                    ' The reset comes after the check above, so that check still saw the article
                    ' selected before the switch.
                    Me._rowCurrListaArticoli = -1
                    Clear(_txtBarcodeArticolo, False)
                    CType(Me.Parent.Controls(BOTTONE_SPOSTA_ORDINE), Button).Text = _DG("08060513")
                    CType(Me.Parent.Controls(BOTTONE_SPOSTA_ORDINE), Button).Enabled = True

                Case 2
                    _selectedIndexOnTabControl = 2

                    ' Leaving this flag False marks that the list tab was not opened from the
                    ' article list.
                    Me._isProvByListaArticoli = False
                    CType(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Text = _DG("08060514")
                    CType(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Enabled = False
                    CType(Me.Parent.Controls(BOTTONE_CANCELLA), Button).Enabled = False
                    CType(Me.Parent.Controls(BOTTONE_ANNULLA), Button).Text = _DG("08060515")

                    Me._txtListaTotOrdine.ReadOnly = True
                    Me._txtListaTotOrdine.TextAlign = HorizontalAlignment.Right

                    Me._cmbListaOrdineSelezionato.Items.Clear()
                    If Me._ds.Tables.Contains("ORDINI_DA_SALDARE") Then
                        'selezioni l'ultimo ordine creato
                        tableListaOrdini = CType(Me._gridIntestazioni.DataSource, DataTable)
                        If tableListaOrdini.Rows.Count > 0 Then
                            ' Same refill as on tab 1, but for the list tab's combo, with insert
                            ' and delete both disabled.
                            MetodiVari.LoadCombo(Me._cmbListaOrdineSelezionato, tableListaOrdini)
                            If _rowOrdini > -1 Then
                                Me._cmbListaOrdineSelezionato.SelectedIndex = _rowOrdini
                            Else
                                Me._txtListaTotOrdine.Text = "0.00"
                                Me._cmbListaOrdineSelezionato.SelectedIndex = -1
                                Me._cmbListaOrdineSelezionato.Text = ""
                                Clear(Me._cmbListaOrdineSelezionato, True)
                            End If
                        End If
                    End If
                    Me._rowCurrListaArticoli = -1

                    CType(Me.Parent.Controls(BOTTONE_SPOSTA_ORDINE), Button).Text = _DG("08060516")
                    CType(Me.Parent.Controls(BOTTONE_SPOSTA_ORDINE), Button).Enabled = True

                Case 3

                    _selectedIndexOnTabControl = 3

                    CType(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Text = _DG("08060517")
                    CType(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Enabled = False
                    CType(Me.Parent.Controls(BOTTONE_CANCELLA), Button).Enabled = False
                    CType(Me.Parent.Controls(BOTTONE_ANNULLA), Button).Text = _DG("08060518")

                    Me._cmbTotaliOrdineSelezionato.Items.Clear()
                    If Me._ds.Tables.Contains("ORDINI_DA_SALDARE") Then
                        'selezioni l'ultimo ordine creato
                        MetodiVari.LoadCombo(Me._cmbTotaliOrdineSelezionato, Me._ds.Tables("ORDINI_DA_SALDARE"))
                        If _rowOrdini > -1 Then
                            Me._cmbTotaliOrdineSelezionato.SelectedIndex = _rowOrdini
                        Else
                            Me._txtTotaliTotOrdine.Text = "0.00"
                            Me._cmbTotaliOrdineSelezionato.SelectedIndex = -1
                            Me._cmbTotaliOrdineSelezionato.Text = ""
                            Clear(Me._cmbTotaliOrdineSelezionato, True)
                        End If
                    End If
                    CType(Me.Parent.Controls(BOTTONE_SPOSTA_ORDINE), Button).Text = _DG("08060519")
                    CType(Me.Parent.Controls(BOTTONE_SPOSTA_ORDINE), Button).Enabled = True

            End Select
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Fills the totals tab for the order at _rowOrdini in the named table. The order's CODORDINE
    ''' is passed to a stored procedure that returns, through output parameters, taxable amount and
    ''' tax per VAT bracket, the overall total and the total quantity. It then looks up the payment
    ''' description and counts the order's rows in the last-articles grid table.
    ''' </summary>
    Private Sub CalcoloTotali(ByVal codOrdine As Integer, ByVal tableNameOrdini As String)
        Dim myCmd As SqlClient.SqlCommand = Nothing
        Try
            Dim param4, param3, param1, param2, param7, param8 As SqlClient.SqlParameter
            Dim param11, param10, param12, param9 As SqlClient.SqlParameter
            Dim paramIVA21 As SqlClient.SqlParameter


            Dim paramDenPagamento As SqlClient.SqlParameter
            Try
                If IsNothing(_conn) Then
                    _conn = New SqlClient.SqlConnection
                End If
                _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.NEGOZIO)
                _conn.Open()

                myCmd = _conn.CreateCommand
                myCmd.CommandType = CommandType.StoredProcedure
                myCmd.CommandText = "SP_CALCOLO_TOTALI_INDASALDARE_BY_CODORDINE"

                AddParameter(myCmd, "@codiceOrdine", ParameterDirection.Input, Me._ds.Tables(tableNameOrdini).Rows(Me._rowOrdini).Item("CODORDINE"), SqlDbType.NChar, 16)
                param1 = AddParameter(myCmd, "@imponibileEsente", ParameterDirection.Output, 0.0, SqlDbType.Float)
                param8 = AddParameter(myCmd, "@ivaEsente", ParameterDirection.Output, 0.0, SqlDbType.Float)
                param2 = AddParameter(myCmd, "@imponibileDieci", ParameterDirection.Output, 0.0, SqlDbType.Float)
                param7 = AddParameter(myCmd, "@ivaDieci", ParameterDirection.Output, 0.0, SqlDbType.Float)
                param3 = AddParameter(myCmd, "@imponibileVenti", ParameterDirection.Output, 0.0, SqlDbType.Float)
                param11 = AddParameter(myCmd, "@ivaVenti", ParameterDirection.Output, 0.0, SqlDbType.Float)
                param4 = AddParameter(myCmd, "@imponibileQuattro", ParameterDirection.Output, 0.0, SqlDbType.Float)
                param10 = AddParameter(myCmd, "@ivaQuattro", ParameterDirection.Output, 0.0, SqlDbType.Float)
                param12 = AddParameter(myCmd, "@totaleDiVendita", ParameterDirection.Output, 0.0, SqlDbType.Float)
                ' The company key is sent upper-cased and fitted to a 3-character NChar.
                AddParameter(myCmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper(), SqlDbType.NChar, 3)
                param9 = AddParameter(myCmd, "@totaleQtaConf", ParameterDirection.Output, 0.0, SqlDbType.Float)
                paramIVA21 = AddParameter(myCmd, "@IVA21", ParameterDirection.Output, False, SqlDbType.Bit)
                myCmd.ExecuteNonQuery()
                'imposto se l'IVA è cambiata o meno, in modo tale da poterla salvare nella tabella ordini_saldati
                'nella colonna dello stesso nome.
                _IVAVENTI = CBool(paramIVA21.Value)

                'Carico i totali all'interno del campo testo della schermata. (imponibile, IVA e Totale)
                MetodiVari.VisualizzaTotaliAVideo(Me, TAB_NAME_DASALDARE, param1.Value.ToString, param8.Value.ToString, _
                                                  param2.Value.ToString, param7.Value.ToString, _
                                                  param4.Value.ToString, param10.Value.ToString, _
                                                  param3.Value.ToString, param11.Value.ToString, _
                                                  param12.Value.ToString, param9.Value.ToString, Me._IVAVENTI)

                myCmd.Parameters.Clear()
                ' A new command on the still-open connection runs the payment lookup, the same
                ' lookup used when a grid row is clicked.
                myCmd = _conn.CreateCommand
                myCmd.CommandType = CommandType.StoredProcedure
                myCmd.CommandText = "SP_SELECT_TIPOLOGIEPAGAMENTI_BYCODE"
                AddParameter(myCmd, "@code", ParameterDirection.Input, Me._ds.Tables(tableNameOrdini).Rows(Me._rowOrdini).Item("CODPAGAMENTO").ToString, SqlDbType.NChar, 16)
                paramDenPagamento = AddParameter(myCmd, "@denPagamento", ParameterDirection.Output, "", SqlDbType.NVarChar, 100)
                myCmd.ExecuteNonQuery()
                WriteTextValue(_txtTipoPagamentoOrdine, paramDenPagamento.Value.ToString)


                Dim rows () As DataRow
                ' Counts this order's rows whose BTNVEDI is '+' or '-'. For order code A1 the
                ' filter reads CODICEORDINE = 'A1' AND (BTNVEDI = '+' OR BTNVEDI = '-'), and three
                ' matches write "3".
                rows = _ds.Tables(GRIGLIAULTIMIARTICOLI).Select("CODICEORDINE = '" + _ds.Tables(tableNameOrdini).Rows(Me._rowOrdini).Item("CODORDINE") + "' AND (BTNVEDI = '+' OR BTNVEDI = '-')")
                WriteTextValue(_txtTotArticoliOrdine, rows.Length.ToString)

            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            End Try
        Finally
            'chiusura della connessione al database.
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the fulfilment date from falling before the DDT date. Raising MinDate above the
    ''' current Value already moves Value up, and the next line then snaps it to the DDT date in
    ''' every case. For example, if the DDT date is moved earlier, the fulfilment date moves back to
    ''' it as well.
    ''' </summary>
    Private Sub _dtpDataDDT_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _dtpDataDDT.ValueChanged
        _dtpDataEvasione.MinDate = _dtpDataDDT.Value
        _dtpDataEvasione.Value = _dtpDataEvasione.MinDate
    End Sub
End Class
