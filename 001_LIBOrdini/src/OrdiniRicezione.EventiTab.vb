' Handles events and computes totals for the order-receipt control, keeping its fields, four tabs
' and the parent's shared buttons in step with one order chosen from the ORDINI_SPEDITI table of
' _ds. Clicking a row in _gridIntestazioni loads that order's header and payment description and
' stores its table index in _rowOrdini, which the other handlers read as the current order, with
' -1 meaning none. Switching tab relabels and enables the parent's insert, delete, cancel and move
' buttons and reselects the current order in that tab's combo. Database work opens the shared
' _conn for each call, runs stored procedures that return results through output parameters, and
' passes the connection to CheckConnection in a Finally block.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports ElriTor
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori


Partial Public Class OrdiniRicezione
    Inherits System.Windows.Forms.UserControl

    Private Sub _txtBarcodeArticolo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtBarcodeArticolo.KeyDown
        'barcode obtention
        Try
            ' Acts only on Enter and only while an order is selected in the insert combo. The
            ' supplier name comes from the row at _rowOrdini, so that index must point at a valid
            ' row of ORDINI_SPEDITI.
            If e.KeyCode = Keys.Enter And Not _cmbInsertOrdineSelezionato.SelectedIndex = -1 Then
                ''estrazione dati articolo/prezzo da barcode e precompilazione campi
                Dim denFornitore As String = _ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini).Item("DENOMINAZIONEFORNITORE").ToString()
                ExtractArticoloByBarcode(Me, _txtBarcodeArticolo.Text, denFornitore, _codArticle, _
                                         Libreria_Impostazioni.TAB_NAME_RICEZIONE)
            End If

        Catch ex As Exception
            ' Each handler here catches every exception and reports it through TraceErr and
            ' MSG_ERR, so a failing step does not escape to the form.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _cmbUnita_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbUnita.SelectedIndexChanged
        Try
            ' With no current order there is no row to price from, so changing the unit does
            ' nothing.
            If _rowOrdini <> -1 Then
                ' Recomputes the unit purchase price for the unit now chosen in _cmbUnita, using
                ' the article code and the current order row.
                Dim prezzoUnitarioCalcolato As Double = CalcolaPrezzoUnitarioInUdmRiordino(_codArticle, _ds.Tables("ORDINI_SPEDITI"), _rowOrdini, _cmbUnita)
                WriteTextValue(_txtPrzAcq, prezzoUnitarioCalcolato)
                ' The quantity box is emptied so that a quantity typed for the previous unit is
                ' not kept with the new price.
                _txtQta.ResetText()

                Clear(_txtQta, False)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _gridIntestazioni_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridIntestazioni.MouseDown
        Dim _command As SqlCommand = Nothing

        Try
            ' _conn is created on first use and reused afterwards. Setting ConnectionString and
            ' calling Open both require it to be closed, so every path that opens it must reach
            ' the Finally block below.
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            _conn.Open()
            Dim grid As DataGrid = _gridIntestazioni
            Dim hTest As DataGrid.HitTestInfo
            hTest = grid.HitTest(e.X, e.Y)
            ' A column of -1 means no cell lies under the pointer. Exit Sub still runs the Finally
            ' block, so the connection opened above is handed to CheckConnection.
            If hTest.Column = -1 Then
                Exit Sub
            End If
            Dim xRow As Integer = hTest.Row
            ' Only a grid bound directly to a DataTable is handled; with any other DataSource type
            ' no order is loaded.
            If grid.DataSource.GetType().ToString() = "System.Data.DataTable" Then
                Dim dt As DataTable = grid.DataSource
                Dim numeroTotaleRecord As Integer = dt.Rows.Count
                ' Clicks above the first row or below the last give an index outside 0 to Count-1
                ' and are ignored.
                If xRow > -1 And xRow < numeroTotaleRecord Then
                    ' The row is taken through DefaultView, so the displayed position maps to the
                    ' right row even when the view is sorted or filtered.
                    Dim rigaOrdine As DataRow = dt.DefaultView(xRow).Row

                    WriteTextValue(_txtDenFornitore, rigaOrdine.Item("DENOMINAZIONEFORNITORE"))
                    WriteTextValue(_txtNOrd, rigaOrdine.Item("NUMEROORDINE"))
                    ' The creation date and time columns are joined with a space and parsed
                    ' together. A value that does not parse throws, and the handler's Catch
                    ' reports it.
                    _dtpDataCreazione.Value = DateTime.Parse(rigaOrdine.Item("DATACREAZIONE").ToString() + " " + rigaOrdine.Item("ORARIOCREAZIONE").ToString())
                    _command = _conn.CreateCommand()
                    _command.CommandType = CommandType.StoredProcedure
                    _command.CommandText = "SP_SELECT_TIPOLOGIEPAGAMENTI_BYCODE"
                    ' Looks up the payment description from the order's CODPAGAMENTO and returns
                    ' it in the output parameter @denPagamento, which holds up to 100 characters.
                    AddParameter(_command, "@code", ParameterDirection.Input, rigaOrdine.Item("CODPAGAMENTO").ToString(), SqlDbType.NChar, 16)
                    Dim denPagamento As SqlParameter = AddParameter(_command, "@denPagamento", ParameterDirection.Output, "", SqlDbType.NVarChar, 100)

                    _command.ExecuteNonQuery()
                    _cmbPagamenti.Text = denPagamento.Value.ToString()
                    ' Once an existing order is selected, insert is disabled while delete and move
                    ' are enabled.
                    CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_INSERISCI), Button).Text = _DG("08080521")
                    CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_INSERISCI), Button).Enabled = False
                    CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_CANCELLA), Button).Enabled = True
                    CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_SPOSTA_ORDINE), Button).Enabled = True
                    CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_ANNULLA), Button).Text = _DG("08080506")
                    ' Converts the view row back to its index in the table. For example, if table
                    ' row 5 is shown first under a sort, clicking the top row sets _rowOrdini to
                    ' 5.
                    _rowOrdini = dt.Rows.IndexOf(rigaOrdine)

                End If
            End If

            Clear(_txtDenFornitore, False)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)

        End Try
    End Sub

    Private Sub _tabRicezione_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles _tabRicezione.Selecting
        Try
            ' Each case stores its tab index in _selectedIndexOnTabControl and then relabels the
            ' parent's buttons for that tab.
            Select Case _tabRicezione.SelectedIndex()
                Case 0
                    _selectedIndexOnTabControl = 0
                    Clear(_txtDenFornitore, True)
                    ' Leaving the article tabs drops any article cursor, so those tabs reopen in
                    ' new-article mode.
                    _rowUltArtIns = -1
                    _rowCurrListaArticoli = -1
                    _txtNOrdPrec.ReadOnly = True
                    CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_INSERISCI), Button).Text = _DG("08080507")
                    CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_INSERISCI), Button).Enabled = True
                    CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_CANCELLA), Button).Enabled = False
                    CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_ANNULLA), Button).Text = _DG("08080508")

                    ' The grid is filled only the first time, so returning to this tab keeps the
                    ' loaded orders and _rowOrdini still points at the same rows.
                    If Not _ds.Tables.Contains("ORDINI_SPEDITI") Then
                        ''carico il datagrid delle intestazioni ordine spedite scaricate dal server
                        PopolaGridFromDataTable("ORDINI_SPEDITI", _gridIntestazioni, _ds, _TablesAlreadyAdded)
                    End If
                    CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_SPOSTA_ORDINE), Button).Text = _DG("08080509")
                    CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_SPOSTA_ORDINE), Button).Enabled = True

                Case 1
                    _selectedIndexOnTabControl = 1

                    ' Both an order and an article row must be current for the edit labels and
                    ' delete; otherwise the tab opens ready for a new article and its total shows
                    ' 0.
                    If _rowOrdini > -1 And _rowCurrListaArticoli > -1 Then
                        CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_INSERISCI), Button).Text = _DG("08080510")
                        CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_INSERISCI), Button).Enabled = True
                        CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_CANCELLA), Button).Enabled = True
                        CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_ANNULLA), Button).Text = _DG("08080511")
                        Clear(_txtQta, False)
                    Else
                        Clear(_txtBarcodeArticolo, True)
                        CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_INSERISCI), Button).Text = _DG("08080512")
                        CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_INSERISCI), Button).Enabled = True
                        CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_CANCELLA), Button).Enabled = False
                        CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_ANNULLA), Button).Text = _DG("08080513")
                        _txtTotArticolo.Text = "0"
                    End If

                    ' The combo is refilled on each visit, so items from an earlier visit are not
                    ' doubled.
                    _cmbInsertOrdineSelezionato.Items.Clear()
                    _codeVoceCliente = ""
                    If _ds.Tables.Contains("ORDINI_SPEDITI") Then
                        Dim dt As DataTable
                        ' Reads the rows through the grid's DataSource, which is treated here as a
                        ' DataTable.
                        dt = CType(_gridIntestazioni, DataGrid).DataSource
                        If dt.Rows.Count > 0 Then
                            LoadCombo(_cmbInsertOrdineSelezionato, dt)
                            If _rowOrdini > -1 Then

                                ' The combo is positioned with the table row index, so its items
                                ' must follow the row order of that table.
                                _cmbInsertOrdineSelezionato.SelectedIndex = _rowOrdini
                            Else

                                _cmbInsertOrdineSelezionato.Text = ""
                                _cmbInsertOrdineSelezionato.SelectedIndex = -1
                                _txtInsertTotOrdine.Text = "0.00"
                                Clear(_txtBarcodeArticolo, True)
                            End If
                        End If
                    End If
                    ' The article cursor is reset after the combo has been positioned.
                    _rowCurrListaArticoli = -1
                    Clear(_txtBarcodeArticolo, False)

                    CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_SPOSTA_ORDINE), Button).Text = _DG("08080514")
                    CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_SPOSTA_ORDINE), Button).Enabled = True

                Case 2
                    _selectedIndexOnTabControl = 2
                    ' Entering the list tab clears _isProvByListaArticoli.
                    _isProvByListaArticoli = False
                    CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_INSERISCI), Button).Text = _DG("08080520")
                    CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_INSERISCI), Button).Enabled = False
                    CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_CANCELLA), Button).Enabled = False
                    CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_ANNULLA), Button).Text = _DG("08080515")
                    ' The list total is shown only, right-aligned, and cannot be edited.
                    _txtListaTotOrdine.ReadOnly = True
                    _txtListaTotOrdine.TextAlign = HorizontalAlignment.Right

                    _cmbListaOrdineSelezionato.Items.Clear()
                    If _ds.Tables.Contains("ORDINI_SPEDITI") Then
                        Dim dt As DataTable
                        dt = CType(_gridIntestazioni, DataGrid).DataSource
                        If dt.Rows.Count > 0 Then
                            LoadCombo(_cmbListaOrdineSelezionato, dt)
                            If _rowOrdini > -1 Then

                                _cmbListaOrdineSelezionato.SelectedIndex = _rowOrdini
                            Else
                                _txtListaTotOrdine.Text = "0.00"
                                _cmbListaOrdineSelezionato.SelectedIndex = -1
                                _cmbListaOrdineSelezionato.Text = ""
                                Clear(_cmbListaOrdineSelezionato, True)
                            End If
                        End If
                    End If
                    _rowCurrListaArticoli = -1
                    CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_SPOSTA_ORDINE), Button).Text = _DG("08080516")
                    CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_SPOSTA_ORDINE), Button).Enabled = True

                Case 3
                    _selectedIndexOnTabControl = 3

                    CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_INSERISCI), Button).Text = _DG("08080517")
                    CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_INSERISCI), Button).Enabled = False
                    CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_CANCELLA), Button).Enabled = False
                    CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_ANNULLA), Button).Text = _DG("08080518")
                    _cmbTotaliOrdineSelezionato.Items.Clear()
                    If _ds.Tables.Contains("ORDINI_SPEDITI") Then
                        ' Unlike tabs 1 and 2, the combo is loaded straight from the table in _ds,
                        ' without first checking its row count.
                        LoadCombo(_cmbTotaliOrdineSelezionato, _ds.Tables("ORDINI_SPEDITI"))
                        If _rowOrdini > -1 Then
                            _cmbTotaliOrdineSelezionato.SelectedIndex = _rowOrdini
                        Else
                            _txtTotaliTotOrdine.Text = "0.00"
                            _cmbTotaliOrdineSelezionato.SelectedIndex = -1
                            _cmbTotaliOrdineSelezionato.Text = ""
                            Clear(_cmbTotaliOrdineSelezionato, True)
                        End If
                    End If
                    CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_SPOSTA_ORDINE), Button).Text = _DG("08080519")
                    CType(Me.Parent.Controls(Libreria_Impostazioni.BOTTONE_SPOSTA_ORDINE), Button).Enabled = True

            End Select
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the current order's per-band taxable amounts, VAT, sale total and confirmed
    ''' quantity, shows them on the receipt tab, then fills the payment description and the count of
    ''' article rows for the order.
    ''' </summary>
    Private Sub CalcoloTotali(ByVal codOrdine As Integer, ByVal tableNameOrdini As String)
        Dim _command As SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            _conn.Open()
            _command = _conn.CreateCommand()
            _command.CommandType = CommandType.StoredProcedure
            _command.CommandText = "SP_CALCOLO_TOTALI_INRICEZIONE_BY_CODORDINE"
            ' The order key is read from the row at _rowOrdini of tableNameOrdini, so _rowOrdini
            ' must be valid for that table.
            AddParameter(_command, "@codiceOrdine", ParameterDirection.Input, _ds.Tables(tableNameOrdini).Rows(_rowOrdini).Item("CODORDINE"), SqlDbType.NChar, 16)
            ' Each band returns its taxable amount and its VAT as a pair of Float output
            ' parameters that start at 0.0.
            Dim imponibileEsente As SqlParameter = AddParameter(_command, "@imponibileEsente", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
            Dim ivaEsente As SqlParameter = AddParameter(_command, "@ivaEsente", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
            Dim imponibileDieci As SqlParameter = AddParameter(_command, "@imponibileDieci", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
            Dim ivaDieci As SqlParameter = AddParameter(_command, "@ivaDieci", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
            Dim imponibileVenti As SqlParameter = AddParameter(_command, "@imponibileVenti", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
            Dim ivaVenti As SqlParameter = AddParameter(_command, "@ivaVenti", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
            Dim imponibileQuattro As SqlParameter = AddParameter(_command, "@imponibileQuattro", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
            Dim ivaQuattro As SqlParameter = AddParameter(_command, "@ivaQuattro", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
            Dim totaleDiVendita As SqlParameter = AddParameter(_command, "@totaleDiVendita", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
            AddParameter(_command, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper(), SqlDbType.NChar, 3)
            Dim totaleQuantitaConf As SqlParameter = AddParameter(_command, "@totaleQtaConf", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
            ' @IVA21 is a bit output parameter that starts at False.
            Dim iva21 As SqlParameter = AddParameter(_command, "@IVA21", ParameterDirection.Output, False, SqlDbType.Bit, 0)
            _command.ExecuteNonQuery()
            ' The flag is kept in _IVAVENTI, so it stays set after this call, and it is also
            ' passed to the display routine.
            _IVAVENTI = CType(iva21.Value, Boolean)
            ' Each output is turned into a string and then a Double. A NULL output becomes an
            ' empty string, which CDbl rejects, and the Catch reports the error.
            VisualizzaTotaliAVideo(Me, Libreria_Impostazioni.TAB_NAME_RICEZIONE, CDbl(imponibileEsente.Value.ToString()), _
                                   CDbl(ivaEsente.Value.ToString()), _
                                   CDbl(imponibileDieci.Value.ToString()), _
                                   CDbl(ivaDieci.Value.ToString()), _
                                   CDbl(imponibileQuattro.Value.ToString()), _
                                   CDbl(ivaQuattro.Value.ToString()), _
                                   CDbl(imponibileVenti.Value.ToString()), _
                                   CDbl(ivaVenti.Value.ToString()), _
                                   CDbl(totaleDiVendita.Value.ToString()), _
                                   CDbl(totaleQuantitaConf.Value.ToString()), _
                                   _IVAVENTI)
            Dim denPagamento As SqlParameter

            ' A new command is built for the payment lookup on the same open connection, so the
            ' totals' parameters are not carried over.
            _command.Parameters.Clear()
            _command = _conn.CreateCommand()
            _command.CommandType = CommandType.StoredProcedure
            _command.CommandText = "SP_SELECT_TIPOLOGIEPAGAMENTI_BYCODE"
            AddParameter(_command, "@code", ParameterDirection.Input, _ds.Tables(tableNameOrdini).Rows(_rowOrdini).Item("CODPAGAMENTO").ToString(), SqlDbType.NChar, 16)
            denPagamento = AddParameter(_command, "@denPagamento", ParameterDirection.Output, "", SqlDbType.NVarChar, 100)
            _command.ExecuteNonQuery()
            WriteTextValue(_txtTipoPagamentoOrdine, denPagamento.Value)
            ' Counts the rows in the GRIGLIAULTIMIARTICOLI table that belong to this order and
            ' whose BTNVEDI is '+' or '-'. For example, three such rows write 3 to the total box.
            Dim righeArticoli As DataRow() = _ds.Tables(GRIGLIAULTIMIARTICOLI).Select("CODICEORDINE = '" + _
                                                        _ds.Tables(tableNameOrdini).Rows(_rowOrdini).Item("CODORDINE") + _
                                                        "' AND (BTNVEDI = '+' OR BTNVEDI = '-')")
            WriteTextValue(_txtTotArticoliOrdine, righeArticoli.Length)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' Reached on success and on failure, so the connection opened above is always handed
            ' back.
            CheckConnection(_conn)
        End Try
    End Sub

    Private Sub _dtpDataDDT_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _dtpDataDDT.ValueChanged
        ' The fulfilment date may not fall before the delivery-note date. The next line moves it
        ' to that minimum, so changing the delivery-note date always resets the fulfilment date to
        ' match it.
        _dtpDataEvasione.MinDate = _dtpDataDDT.Value
        _dtpDataEvasione.Value = _dtpDataEvasione.MinDate
    End Sub

End Class
