' Sends the selected order, formats the entry fields, finds the best-priced supplier for the
' loaded article and computes the order totals for this order-entry control. All of these methods
' share the DataSet _ds, the connection _conn and the index _rowOrdini of the selected row in the
' ORDINI table, where -1 means no order is selected. Each database method sets the connection
' string and opens _conn, then hands _conn to CheckConnection in its Finally block.
' LoadFornitoreVantaggioso fills a one-row supplier table, and AddRowOnGrid's error code decides
' whether the alternate-order button is enabled. The click handler for that button then reads that
' same row.
Imports System.Data.SqlClient
Imports ElriTor
Imports Microsoft.Office.Interop

Partial Public Class OrdiniCompilazione
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Returns True only after SP_SEND_ORDINE reports at least one affected row. It first reloads
    ''' the order's articles and refuses an order that has none. After a send it removes those
    ''' articles from the grid, rebuilds the header grid, clears the inputs and sets the selection
    ''' back to none. It returns False when no order is selected, when the articles table is
    ''' missing, when the order has no articles, when no row is affected, or when an exception
    ''' occurs.
    ''' </summary>
    Public Function Spedisci() As Boolean
        Dim retValue As Boolean = False
        Dim cmdUpdCodOrdine As SqlClient.SqlCommand = Nothing
        Try

            ' The connection is created only once and then reused, but its connection string is
            ' set again on every call.
            If IsNothing(_conn) = True Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection
            _conn.Open()
            ' With no order selected the method returns False and shows no message.
            If _rowOrdini > -1 Then

                ' aggiorno i DataSet e le griglie prima di iniziare la spedizione
                Dim codOrd As String = _ds.Tables("ORDINI").Rows(_rowOrdini)("CODORDINE").ToString
                ' Reloads from the database first, so that the article check below counts the
                ' order's current rows and not stale ones.
                MetodiGriglie.LoadArticoliInseritiByCodOrdine(codOrd, _gridUltimiArticoli, "ORDINI", _ds, _rowOrdini, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico, _codeVoceCliente)

                If _ds.Tables.Contains(GRIGLIAULTIMIARTICOLI) = True Then
                    ' Only article rows whose CODICEORDINE matches the selected order count. An
                    ' empty result goes to the error branch, and nothing is sent.
                    Dim dr() As DataRow = _ds.Tables(GRIGLIAULTIMIARTICOLI).Select("CODICEORDINE = '" & _ds.Tables("ORDINI").Rows(_rowOrdini)("CODORDINE").ToString & "'")
                    If dr.Length > 0 Then
                        'la cfg server dice che la spedizione deve essere inviata almeno ad un gruppo , ha l'obbligo di una associazione cliente/gruppo ,
                        'e dovra prima assegnare il cliente al gruppo la cfg puo essere SEMPLICE o COMPLESSA coi gruppi associati o no al catalogo centrale
                        'qui serve solo la tabella ordini 
                        cmdUpdCodOrdine = _conn.CreateCommand

                        cmdUpdCodOrdine.CommandType = CommandType.StoredProcedure
                        cmdUpdCodOrdine.CommandText = "SP_SEND_ORDINE"
                        ' The root and company keys are upper-cased and sent as NChar(3).
                        OLD_FUNCTION.AddParameter(cmdUpdCodOrdine, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                        OLD_FUNCTION.AddParameter(cmdUpdCodOrdine, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                        OLD_FUNCTION.AddParameter(cmdUpdCodOrdine, "@codiceOrdine", ParameterDirection.Input, _ds.Tables("ORDINI").Rows(_rowOrdini)("CODORDINE").ToString, SqlDbType.NChar, 16)
                        ' Integer.Parse throws on an empty or non-numeric NUMEROORDINE. The Catch
                        ' then shows the error, and the method returns False before anything is
                        ' sent.
                        OLD_FUNCTION.AddParameter(cmdUpdCodOrdine, "@numeroOrdine", ParameterDirection.Input, Integer.Parse(_ds.Tables("ORDINI").Rows(_rowOrdini)("NUMEROORDINE").ToString), SqlDbType.Int)
                        OLD_FUNCTION.AddParameter(cmdUpdCodOrdine, "@denominazioneFornitore", ParameterDirection.Input, _ds.Tables("ORDINI").Rows(_rowOrdini)("DENOMINAZIONEFORNITORE").ToString, SqlDbType.NVarChar, 100)
                        OLD_FUNCTION.AddParameter(cmdUpdCodOrdine, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                    OLD_FUNCTION.AddParameter(cmdUpdCodOrdine, "@codiceOperatore", ParameterDirection.Input, ElriTor.Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                    ' A count of zero leaves all state as it was, and the method returns False
                    ' without any message.
                    If cmdUpdCodOrdine.ExecuteNonQuery() >= 1 Then
                            ' The sent order's code is stored here, because the header row stops
                            ' being reachable once _rowOrdini is reset below.
                            _codOrdineForSend = _ds.Tables("ORDINI").Rows(_rowOrdini)("CODORDINE").ToString
                            ' rimuovo gli articoli inseriti dalla griglia ultimiarticoliinseriti e
                            ' non visibili prima di svuotare la griglia delle intestazioni e 
                            MetodiGriglie.DeleteArticoliFromUltimiArticoliByCodOrdine(_ds.Tables("ORDINI").Rows(_rowOrdini)("CODORDINE").ToString, _gridUltimiArticoli, "ORDINI", _ds, _rowUltArtIns, _countRigheArticoliEliminati, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico, _codeVoceCliente)
                        ' Rebuilds the header grid from the ORDINI table only after the order's
                        ' articles have been removed.
                        MetodiGriglie.PopolaGridFromDataTable("ORDINI", _gridIntestazioni, _ds, _TablesAlreadyAdded)

                            Clear(_txtDenFornitore)
                            If _ds.Tables.Contains(LISTAARTICOLI) = True Then
                                _ds.Tables(LISTAARTICOLI).Clear()
                            End If
                            ' From here on, a further call to Spedisci returns False until the
                            ' user selects an order again.
                            _rowOrdini = -1
                            _tabCompilazione.SelectedIndex = 0
                            retValue = True
                        End If
                    Else
                        ' Reached when the order has no article rows in the grid table.
                        MSG_ERR(Libreria_Impostazioni.ERROR_ON_SPEDIZIONE_SENZA_ARTICOLI)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure is traced and shown here, whether from Open, Parse or the procedure
            ' call, and retValue stays False.
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            CheckConnection(_conn)
        End Try
        Return retValue
    End Function

    ''' <summary>
    ''' DataSet.Reset drops every table from _ds. The "already added" flags are therefore set to
    ''' False so that the grids build their tables again, and the row indexes go back to -1, meaning
    ''' nothing is selected.
    ''' </summary>
    Public Sub InizializzaVariabiliMembro()
        Try
            With Me
                ._ds.Reset()

                ._TablesAlreadyAdded = False
                ._TablesAlreadyAddedGridUltimiArticoli = False
                ._TablesAlreadyAddedGridListaArticoli = False

                ._codeVoceCliente = ""
                ._rowCurrListaArticoli = -1
                ._rowUltArtIns = -1
                ._rowOrdini = -1
                ._codArticle = ""
                _codOrdineForSend = ""
            End With


        Catch ex As Exception
            MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' DropDownList lets the user only pick listed items, not type into the combos. Totals and
    ''' prices are computed, so their boxes are read-only. WinForms greys a read-only TextBox unless
    ''' BackColor is set, which is why white on black is set explicitly.
    ''' </summary>
    Private Sub FormattazioneCampi()
        _cmbUnita.DropDownStyle = ComboBoxStyle.DropDownList
        _cmbInsertOrdineSelezionato.DropDownStyle = ComboBoxStyle.DropDownList
        _cmbListaOrdineSelezionato.DropDownStyle = ComboBoxStyle.DropDownList
        _cmbTotaliOrdineSelezionato.DropDownStyle = ComboBoxStyle.DropDownList

        _txtPrzTot.ReadOnly = True
        _txtPrzTot.BackColor = Color.White
        _txtPrzTot.ForeColor = Color.Black
        _txtAgio.ReadOnly = True
        _txtPrzVendita.ReadOnly = True

        _txtTotaleDieci.ReadOnly = True
        _txtTotaleDieci.BackColor = Color.White
        _txtTotaleDieci.ForeColor = Color.Black
        _txtTotaleEsente.ReadOnly = True
        _txtTotaleEsente.BackColor = Color.White
        _txtTotaleEsente.ForeColor = Color.Black
        _txtTotaleImponibile.ReadOnly = True
        _txtTotaleImponibile.BackColor = Color.White
        _txtTotaleImponibile.ForeColor = Color.Black
        _txtTotaleIva.ReadOnly = True
        _txtTotaleIva.BackColor = Color.White
        _txtTotaleIva.ForeColor = Color.Black
        _txtTotaleLordoOrdine.ReadOnly = True
        _txtTotaleLordoOrdine.BackColor = Color.White
        _txtTotaleLordoOrdine.ForeColor = Color.Black
        _txtTotaleQuattro.ReadOnly = True
        _txtTotaleQuattro.BackColor = Color.White
        _txtTotaleQuattro.ForeColor = Color.Black
        _txtTotaleVenti.ReadOnly = True
        _txtTotaleVenti.BackColor = Color.White
        _txtTotaleVenti.ForeColor = Color.Black
        _txtTotaliTotOrdine.ReadOnly = True
        _txtTotaliTotOrdine.BackColor = Color.White
        _txtTotaliTotOrdine.ForeColor = Color.Black

        _txtTotArticoliOrdine.ReadOnly = True
        _txtTotArticoliOrdine.BackColor = Color.White
        _txtTotArticoliOrdine.ForeColor = Color.Black
        _txtTipoPagamentoOrdine.ReadOnly = True
        _txtTipoPagamentoOrdine.BackColor = Color.White
        _txtTipoPagamentoOrdine.ForeColor = Color.Black


        _txtImponibileDieci.ReadOnly = True
        _txtImponibileDieci.BackColor = Color.White
        _txtImponibileDieci.ForeColor = Color.Black
        _txtImponibileEsente.ReadOnly = True
        _txtImponibileEsente.BackColor = Color.White
        _txtImponibileEsente.ForeColor = Color.Black
        _txtImponibileQuattro.ReadOnly = True
        _txtImponibileQuattro.BackColor = Color.White
        _txtImponibileQuattro.ForeColor = Color.Black
        _txtImponibileVenti.ReadOnly = True
        _txtImponibileVenti.BackColor = Color.White
        _txtImponibileVenti.ForeColor = Color.Black

        _txtIvaDieci.ReadOnly = True
        _txtIvaDieci.BackColor = Color.White
        _txtIvaDieci.ForeColor = Color.Black
        _txtIvaEsente.ReadOnly = True
        _txtIvaEsente.BackColor = Color.White
        _txtIvaEsente.ForeColor = Color.Black
        _txtIvaQuattro.ReadOnly = True
        _txtIvaQuattro.BackColor = Color.White
        _txtIvaQuattro.ForeColor = Color.Black
        _txtIvaVenti.ReadOnly = True
        _txtIvaVenti.BackColor = Color.White
        _txtIvaVenti.ForeColor = Color.Black


        ' Stays disabled until LoadFornitoreVantaggioso adds a supplier row with error code 0.
        _bnCreaOrdineAlternativo.Enabled = False
        _txtTotArticolo.TextAlign = HorizontalAlignment.Center
        _txtInsertTotOrdine.TextAlign = HorizontalAlignment.Right
        _txtPrzAcq.TextAlign = HorizontalAlignment.Right
        _txtPrzTot.TextAlign = HorizontalAlignment.Right

        _txtTotArticolo.ReadOnly = True
        _txtInsertTotOrdine.ReadOnly = True
        _txtUdmRiordino.ReadOnly = True
        _txtGiacInUdmRiord.ReadOnly = True
        _txtGiacPezziSingoli.ReadOnly = True
        _txtGiacConfezioni.ReadOnly = True

        ' nasconde le listbox di popolamento aiutato
        _lstClienti.Visible = False
        _lstCodiceArtForn.Visible = False
        _lstDenominazioneArticolo.Visible = False

        ' The running total on the insert tab is shown in red.
        _txtInsertTotOrdine.ForeColor = Color.Red


        _txtTotaliTotOrdine.ReadOnly = True
        _txtTotaliTotOrdine.TextAlign = HorizontalAlignment.Right
    End Sub

    ''' <summary>
    ''' Asks SP_SELECT_FORNITORE_VANTAGGIOSO_BYCODARTICOLO for the supplier of _codArticle, using
    ''' the unit in _cmbUnita. The supplier code, name and price come back in output parameters. The
    ''' supplier table is emptied, or built on first use, and then gets exactly one row, which the
    ''' alternate-order click reads as Rows(0). If the procedure call throws, the button keeps its
    ''' previous state.
    ''' </summary>
    Private Sub LoadFornitoreVantaggioso()
        Try
            Dim cmd As SqlClient.SqlCommand
            Dim errCode As Short = 0
            If IsNothing(_conn) = True Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection
            _conn.Open()

            cmd = _conn.CreateCommand
            cmd = _conn.CreateCommand
            cmd.CommandText = "SP_SELECT_FORNITORE_VANTAGGIOSO_BYCODARTICOLO"
            cmd.CommandType = CommandType.StoredProcedure
            OLD_FUNCTION.AddParameter(cmd, "@codArticolo", ParameterDirection.Input, _codArticle, SqlDbType.NChar, 16)
            ' The unit combo's text is passed as the reorder mode, at most 5 characters.
            OLD_FUNCTION.AddParameter(cmd, "@modeRiordino", ParameterDirection.Input, _cmbUnita.Text, SqlDbType.NVarChar, 5)
            Dim _codFornitore As SqlClient.SqlParameter = OLD_FUNCTION.AddParameter(cmd, "@codFornitore", ParameterDirection.Output, "", SqlDbType.NChar, 16)
            Dim _denFornitore As SqlClient.SqlParameter = OLD_FUNCTION.AddParameter(cmd, "@denominazioneFornitore", ParameterDirection.Output, "", SqlDbType.NVarChar, 100)
            Dim _prezzoDiAcquisto As SqlClient.SqlParameter = OLD_FUNCTION.AddParameter(cmd, "@prezzoDiAcquisto", ParameterDirection.Output, 0D, SqlDbType.Float)

            cmd.ExecuteNonQuery()

            ' Clearing the rows, instead of rebuilding the table, keeps the table name that the
            ' grid style is mapped to.
            If _ds.Tables.Contains(NOMETABELLAFORNITOREALTERNATIVO) = True Then
                _ds.Tables(NOMETABELLAFORNITOREALTERNATIVO).Rows.Clear()
            Else
                CostruisciTabellaFornVantaggioso()
            End If
            ' The Float price reaches a String parameter and is converted with the current
            ' culture, so 12.5 can become "12,5". That string is what later goes into the purchase
            ' price box.
            AddRowOnGrid(_codFornitore.Value, _denFornitore.Value, _prezzoDiAcquisto.Value, errCode)
            ' Only errCode 0, which means the row was added and bound, enables the alternate-order
            ' button.
            Select Case errCode
                Case 0
                    _bnCreaOrdineAlternativo.Enabled = True
                Case Else
                    _bnCreaOrdineAlternativo.Enabled = False
            End Select

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            CheckConnection(_conn)
        End Try

    End Sub

    ''' <summary>
    ''' Appends one row to the supplier table and binds the grid to it. The table must already
    ''' exist. A failure is only traced, not shown, and is reported to the caller as errCode -1.
    ''' </summary>
    Private Sub AddRowOnGrid(ByVal codiceFornitore As String, ByVal denominazioneFornitore As String, ByVal prezzo As String, ByRef errCode As Short)
        Try
            Dim dr As DataRow
            dr = _ds.Tables(NOMETABELLAFORNITOREALTERNATIVO).NewRow
            dr("CODICEFORNITORE") = codiceFornitore
            dr("DENOMINAZIONEFORNITORE") = denominazioneFornitore
            dr("PREZZO") = prezzo
            _ds.Tables(NOMETABELLAFORNITOREALTERNATIVO).Rows.Add(dr)
            ' Under Mono the view offers no new row, and the grid is unbound first so that it lays out the refilled table anew (bound to the same table it keeps none, and a click on it throws)
            If Type.GetType("Mono.Runtime") IsNot Nothing Then _ds.Tables(NOMETABELLAFORNITOREALTERNATIVO).DefaultView.AllowNew = False : _gridFornitoreAlternativo.DataSource = Nothing
            ' Binding happens after the row is added, so the grid shows the single refilled row.
            _gridFornitoreAlternativo.DataSource = _ds.Tables(NOMETABELLAFORNITOREALTERNATIVO)
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Builds a table style mapped by name to the supplier table, with three read-only columns. The
    ''' code column has width 0, so it is hidden but still present in the style. Column headers come
    ''' from _DG lookups.
    ''' </summary>
    Private Sub MODFormatGridFornitoreAlternativo()
        Dim ts As New DataGridTableStyle
        Try
            With ts
                .MappingName = NOMETABELLAFORNITOREALTERNATIVO
                .AlternatingBackColor = Color.LightBlue
                Dim dgcid As New DataGridTextBoxColumn()
                With dgcid
                    .MappingName = "CODICEFORNITORE"
                    .HeaderText = ""
                    .Width = 0
                    .ReadOnly = True
                End With
                Dim dgcden As New DataGridTextBoxColumn()
                With dgcden
                    .MappingName = "DENOMINAZIONEFORNITORE"
                    .HeaderText = _DG("08050523")
                    .Width = 150
                    .ReadOnly = True
                End With
                Dim dgcPrz As New DataGridTextBoxColumn()
                With dgcPrz
                    .MappingName = "PREZZO"
                    .HeaderText = _DG("08050524")
                    .Width = 80
                    .ReadOnly = True
                End With
                .GridColumnStyles.Add(dgcid)
                .GridColumnStyles.Add(dgcden)
                .GridColumnStyles.Add(dgcPrz)
            End With
            With _gridFornitoreAlternativo
                ' A grid cannot hold two table styles with the same MappingName, so any earlier
                ' style is removed before the new one is added.
                If .TableStyles.Count > 0 Then .TableStyles.RemoveAt(0)
                .TableStyles.Add(ts)
            End With
            MetodiGriglie.BindEmptyOnMono(_gridFornitoreAlternativo)
            _tablesAlreadyAddedGridFornitoriAlternativi = True
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Creates the supplier table with three String columns. PREZZO is also a string, which is why
    ''' AddRowOnGrid takes the price as text. Adding a second table with the same name would throw,
    ''' so LoadFornitoreVantaggioso calls this only when _ds does not already contain the table.
    ''' </summary>
    Private Sub CostruisciTabellaFornVantaggioso()
        Try
            Dim tbOrdini As DataTable = New DataTable(NOMETABELLAFORNITOREALTERNATIVO)
            Dim tbColumn As DataColumn
            tbColumn = New DataColumn()
            tbColumn.DataType = Type.GetType("System.String")
            tbColumn.ColumnName = "CODICEFORNITORE"
            tbOrdini.Columns.Add(tbColumn)

            tbColumn = New DataColumn()
            tbColumn.DataType = Type.GetType("System.String")
            tbColumn.ColumnName = "DENOMINAZIONEFORNITORE"
            tbOrdini.Columns.Add(tbColumn)

            tbColumn = New DataColumn()
            tbColumn.DataType = Type.GetType("System.String")
            tbColumn.ColumnName = "PREZZO"
            tbOrdini.Columns.Add(tbColumn)
            _ds.Tables.Add(tbOrdini)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ' da eseguire dopo la chiusura dell'ordine , durante l'inserimento
    Private Sub CalcoloTotali(ByVal codOrdine As Integer, ByVal tableNameOrdini As String)
        ' Reads the order at _rowOrdini in the named table. One procedure returns the taxable
        ' amounts and VAT per rate, the sales total, the quantity and an IVA21 flag, and all of
        ' them go to VisualizzaTotaliAVideo. A second procedure looks up the payment description
        ' from CODPAGAMENTO. Finally, the count of the order's marked article rows is written to
        ' the screen.
        Try
            Dim cmd As SqlClient.SqlCommand
            Dim _iva21 As SqlClient.SqlParameter
            Dim _denPagamento As SqlClient.SqlParameter

            If IsNothing(_conn) = True Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection
            _conn.Open()

            '-------- recupera i totali -----
            cmd = _conn.CreateCommand
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "SP_CALCOLO_TOTALI_BY_CODORDINE"
            OLD_FUNCTION.AddParameter(cmd, "@codiceOrdine", ParameterDirection.Input, _ds.Tables(tableNameOrdini).Rows(_rowOrdini)("CODORDINE"), SqlDbType.NChar, 16)
            Dim _imponibileEsente As SqlClient.SqlParameter = OLD_FUNCTION.AddParameter(cmd, "@imponibileEsente", ParameterDirection.Output, 0D, SqlDbType.Float)
            Dim _ivaEsente As SqlClient.SqlParameter = OLD_FUNCTION.AddParameter(cmd, "@ivaEsente", ParameterDirection.Output, 0D, SqlDbType.Float)
            Dim _imponibileDieci As SqlClient.SqlParameter = OLD_FUNCTION.AddParameter(cmd, "@imponibileDieci", ParameterDirection.Output, 0D, SqlDbType.Float)
            Dim _ivaDieci As SqlClient.SqlParameter = OLD_FUNCTION.AddParameter(cmd, "@ivaDieci", ParameterDirection.Output, 0D, SqlDbType.Float)
            Dim _imponibileVenti As SqlClient.SqlParameter = OLD_FUNCTION.AddParameter(cmd, "@imponibileVenti", ParameterDirection.Output, 0D, SqlDbType.Float)
            Dim _ivaVenti As SqlClient.SqlParameter = OLD_FUNCTION.AddParameter(cmd, "@ivaVenti", ParameterDirection.Output, 0D, SqlDbType.Float)
            Dim _imponibileQuattro As SqlClient.SqlParameter = OLD_FUNCTION.AddParameter(cmd, "@imponibileQuattro", ParameterDirection.Output, 0D, SqlDbType.Float)
            Dim _ivaQuattro As SqlClient.SqlParameter = OLD_FUNCTION.AddParameter(cmd, "@ivaQuattro", ParameterDirection.Output, 0D, SqlDbType.Float)
            Dim _totLordoTotAz As SqlClient.SqlParameter = OLD_FUNCTION.AddParameter(cmd, "@totaleDiVendita", ParameterDirection.Output, 0D, SqlDbType.Float)
            Dim _totaleQtaConf As SqlClient.SqlParameter = OLD_FUNCTION.AddParameter(cmd, "@totaleQtaConf", ParameterDirection.Output, 0D, SqlDbType.Float)
            OLD_FUNCTION.AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            ' The bit output is stored in _IVAVENTI before the display call, which receives it as
            ' its last argument.
            _iva21 = OLD_FUNCTION.AddParameter(cmd, "@IVA21", ParameterDirection.Output, False, SqlDbType.Bit)
            cmd.ExecuteNonQuery()

            Me._IVAVENTI = _iva21.Value

            MetodiVari.VisualizzaTotaliAVideo(Me, TAB_NAME_COMPILAZIONE, _imponibileEsente.Value.ToString, _ivaEsente.Value.ToString, _imponibileDieci.Value.ToString, _ivaDieci.Value.ToString, _imponibileQuattro.Value.ToString, _ivaQuattro.Value.ToString, _imponibileVenti.Value.ToString, _ivaVenti.Value.ToString, _totLordoTotAz.Value.ToString, _totaleQtaConf.Value.ToString, Me._IVAVENTI)
            cmd.Parameters.Clear()

            cmd = _conn.CreateCommand
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "SP_SELECT_TIPOLOGIEPAGAMENTI_BYCODE"
            OLD_FUNCTION.AddParameter(cmd, "@code", ParameterDirection.Input, _ds.Tables(tableNameOrdini).Rows(_rowOrdini)("CODPAGAMENTO").ToString, SqlDbType.NChar, 16)
            ' For a variable-length output parameter, SqlClient needs a nonzero Size, which is why
            ' the type and a size of 100 are set before the call runs.
            _denPagamento = OLD_FUNCTION.AddParameter(cmd, "@denPagamento", ParameterDirection.Output, "", SqlDbType.NVarChar)
            _denPagamento.SqlDbType = SqlDbType.VarChar
            _denPagamento.Size = 100
            cmd.ExecuteNonQuery()
            OLD_FUNCTION.WriteTextValue(_txtTipoPagamentoOrdine, _denPagamento.Value.ToString)

            ' Only article rows of this order whose BTNVEDI is '+' or '-' are counted. If
            ' GRIGLIAULTIMIARTICOLI is absent the lookup fails, and the Catch shows the error
            ' after the totals have already been displayed.
            Dim dr() As DataRow = _ds.Tables(GRIGLIAULTIMIARTICOLI).Select("CODICEORDINE = '" + _ds.Tables(tableNameOrdini).Rows(_rowOrdini)("CODORDINE") + "' AND (BTNVEDI = '+' OR BTNVEDI = '-')")
            OLD_FUNCTION.WriteTextValue(_txtTotArticoliOrdine, dr.Length.ToString)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Orders the loaded article from the supplier shown in _gridFornitoreAlternativo: a new order to it,
    ''' written as Inserisci writes a header (tab 0), then the article on it with the unit, quantity and
    ''' customer typed and that supplier's price, as Inserisci writes a line (tab 1). The values are kept
    ''' first, since the header's insert empties the fields. The order picked before stays picked in the
    ''' combo and is shown again, with its own lines and total.
    ''' </summary>
    Private Sub _bnCreaOrdineAlternativo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnCreaOrdineAlternativo.Click
        ' The order is created only when both checks return False.
        If Funzioni.CheckIsEmpty(TAB_NAME_COMPILAZIONE, Me.TabControl, Me) OrElse Funzioni.CheckIsNotNumeric(TAB_NAME_COMPILAZIONE, Me.TabControl, Me) Then Return
        ' LoadFornitoreVantaggioso leaves exactly one row here, and the button is enabled only
        ' when that row was added.
        Dim fornitore As DataRow = _ds.Tables(NOMETABELLAFORNITOREALTERNATIVO).Rows(0)
        Dim valori() As String = {fornitore("PREZZO"), _cmbUnita.Text, _txtQta.Text, _cmbClienti.Text}
        _txtDenFornitore.Text = fornitore("DENOMINAZIONEFORNITORE")
        ' The supplier name is set just before the header insert, so the new order is written for
        ' this supplier.
        If Inserisci(0) Then
            ' The header just inserted is taken to be the last row of ORDINI.
            _rowOrdini = _ds.Tables("ORDINI").Rows.Count - 1
            ' The kept values are put back, because the header insert cleared the fields. The
            ' supplier's price replaces any price that was typed.
            _cmbUnita.Text = valori(1) : _txtQta.Text = valori(2) : _txtPrzAcq.Text = valori(0) : _cmbClienti.Text = valori(3)
            ' The result of the line insert is not checked, and the view is refreshed either way.
            Inserisci(1)
            _cmbInsertOrdineSelezionato_SelectedIndexChanged(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' When bool is True, every input is cleared and the company combo is emptied. Focus always
    ''' moves to startObject, which is called late-bound, so startObject must expose a Focus method.
    ''' </summary>
    Public Overloads Sub Clear(ByVal startObject As Object, Optional ByVal bool As Boolean = True)
        If bool = True Then
            MetodiVari.ClearInput(Me)
            _cmbAzienda.Items.Clear()
        End If
        startObject.Focus()
    End Sub

    ''' <summary>
    ''' Exposes the supplier-name box that Spedisci focuses after a send.
    ''' </summary>
    Public ReadOnly Property TxtDenFornitore() As TextBox
        Get
            Return _txtDenFornitore
        End Get
    End Property

End Class
