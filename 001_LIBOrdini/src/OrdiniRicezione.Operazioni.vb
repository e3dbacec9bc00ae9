' Handles the data side of receiving supplier orders: inserting, modifying and deleting received
' order lines, deleting a whole shipped order, and marking an order as received, each through
' stored procedures. Every operation rebuilds the connection string on the shared _conn, opens it,
' and closes it through CheckConnection in a Finally block. The operations share the DataSet _ds
' with its ORDINI_SPEDITI and ULTIMI_ARTICOLI tables and the row indexes _rowOrdini and
' _rowUltArtIns, which must point at valid rows before a call. Codes returned by the procedures go
' to the grid helpers, which keep the in-memory grids in step with the database without a full
' reload. Failures are shown through MSG_ERR, and the method returns False.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports ElriTor
Imports ElriTor.GestioneDB
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.Funzioni
Imports ElriTor.AppParameters
Imports ElriTor.GestioneDataGrid
Imports ElriTor.GestioneErrori
Imports ElriTor.GestioneListBox
Imports ElriTor.Libreria_Dichiarazioni
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.MetodiGeneraliApplicazione
Imports ElriTor.MetodiVari
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.DataGridPlus
Imports ElriTor.VisualizzazioneControlli
Imports ElriTor.Values
Partial Public Class OrdiniRicezione
    Inherits System.Windows.Forms.UserControl

#Region "Constanti"
    ''' <summary>
    ''' Name of the DataSet table behind the last-articles grid. Modifica and Cancella read the line
    ''' code from its column CODICEVOCE_OR_VOCECLIENTE at row _rowUltArtIns, and Ricevi filters it
    ''' by CODICEORDINE.
    ''' </summary>
    Private Const GRIGLIAULTIMIARTICOLI As String = "ULTIMI_ARTICOLI"
#End Region

#Region "Property"
#End Region

    'code 0
    Public Function Inserisci() As Boolean
        ' Adds a new line to the selected order and records it as received, all in one
        ' transaction. The steps are SP_INSERT_VOCIINORDINE_IN_RICEZIONE, then
        ' SP_INSERT_CONTATOREVOCIINORDINE if the line is new, then SP_INSERT_VOCI_RICEVUTE_ORDINE.
        ' The transaction is committed only after the last step reports affected rows, so any
        ' failure leaves the database unchanged. On success it returns True.
        Dim res As Boolean = False
        Dim tr As SqlTransaction = Nothing
        Dim cmd As SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.LibOrdini)
            _conn.Open()

            cmd = _conn.CreateCommand

            ' The transaction starts before the progressive id is read, and tr is passed to
            ' GetProgIdVociInOrdineForCode. This puts reading the counter, using it and saving it
            ' back inside the same transaction, which runs at ReadUncommitted isolation.
            tr = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)
            cmd.CommandText = "SP_INSERT_VOCIINORDINE_IN_RICEZIONE"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Transaction = tr

            ' _iCount is sent as @progid. It is saved back through SP_INSERT_CONTATOREVOCIINORDINE
            ' only when the first procedure reports a new line.
            _iCount = GetProgIdVociInOrdineForCode(_conn, tr)

            ' Integer.Parse throws if NUMEROORDINE is not numeric. The Catch block then rolls
            ' back, so nothing is written.
            Dim numeroOrdine As Integer = Integer.Parse(_ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("NUMEROORDINE").ToString())
            Dim denCliente As String = _ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("DENOMINAZIONEFORNITORE").ToString()

            AddParameter(cmd, "@key", ParameterDirection.Input, Radice.ToUpper, SqlDbType.NChar, 3)
            AddParameter(cmd, "@keyaz", ParameterDirection.Input, Azienda.ToUpper, SqlDbType.NChar, 3)
            AddParameter(cmd, "@progid", ParameterDirection.Input, _iCount, SqlDbType.Int)
            AddParameter(cmd, "@numeroOrdine", ParameterDirection.Input, Integer.Parse(_ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("NUMEROORDINE").ToString), SqlDbType.Int)
            AddParameter(cmd, "@denominazioneFornitore", ParameterDirection.Input, _ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("DENOMINAZIONEFORNITORE").ToString, SqlDbType.NVarChar)
            AddParameter(cmd, "@codArticolo", ParameterDirection.Input, _codArticle, SqlDbType.NChar, 16)
            AddParameter(cmd, "@udm", ParameterDirection.Input, _cmbUnita.Text, SqlDbType.NVarChar, 5)
            ' Quantity and purchase price come from the text boxes through MettiVirgola and are
            ' passed as Float.
            AddParameter(cmd, "@quantita", ParameterDirection.Input, MettiVirgola(_txtQta.Text), SqlDbType.Float)
            '@prezzo viene passato come prezzo d'acquisto SENZA IVA
            AddParameter(cmd, "@prezzo", ParameterDirection.Input, MettiVirgola(_txtPrzAcq.Text), SqlDbType.Float)
            AddParameter(cmd, "@denominazioneCliente", ParameterDirection.Input, _cmbClienti.Text, SqlDbType.VarChar)
            ' The fixed flags mark the line as not yet received, not deleted, and inserted from
            ' the reception screen.
            AddParameter(cmd, "@ricevuto", ParameterDirection.Input, 0, SqlDbType.Bit, 1)
            AddParameter(cmd, "@eliminato", ParameterDirection.Input, 0, SqlDbType.Bit, 1)
            AddParameter(cmd, "@inserimentoInRicezione", ParameterDirection.Input, 1, SqlDbType.Bit, 1)

            'PARAMETRI DI OUTPUT DELLA SP
            Dim pCodeVoce As SqlParameter = AddParameter(cmd, "@codiceVoce", ParameterDirection.Output, "", SqlDbType.NChar, 16)
            ' The output parameters are filled by the procedure and can be read only after
            ' ExecuteNonQuery. The two codes are then passed as inputs to
            ' SP_INSERT_VOCI_RICEVUTE_ORDINE, and the bit decides whether the counter is stored.
            Dim pCodeVoceCliente As SqlParameter = AddParameter(cmd, "@codiceVoceCliente", ParameterDirection.Output, "", SqlDbType.NChar, 16)
            Dim pIsNewVoceInOrdine As SqlParameter = AddParameter(cmd, "@isNewVoceInOrdine", ParameterDirection.Output, 0, SqlDbType.Bit, 1)

            AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)

            ' This step needs more than one affected row, while the later step needs at least one.
            ' A first-step result of exactly 1 counts as a failure and rolls back.
            If cmd.ExecuteNonQuery() > 1 Then
                ' When the procedure flags a new line, the counter is stored in the same
                ' transaction using the same command. The parameters are cleared first, because
                ' otherwise the first procedure's parameters would be sent as well.
                If pIsNewVoceInOrdine.Value = True Then
                    cmd.Parameters.Clear()
                    cmd.CommandText = "SP_INSERT_CONTATOREVOCIINORDINE"
                    AddParameter(cmd, "@count", ParameterDirection.Input, _iCount, SqlDbType.Int)
                    cmd.ExecuteNonQuery()
                End If

                ' The parameters are cleared again before cmd is reused. CommandType and
                ' Transaction keep their earlier values, so the third procedure also runs inside
                ' tr.
                cmd.Parameters.Clear()

                cmd.CommandText = "SP_INSERT_VOCI_RICEVUTE_ORDINE"
                ''@key varchar(3),
                AddParameter(cmd, "@key", ParameterDirection.Input, Radice.ToUpper, SqlDbType.NChar, 3)
                ''@keyaz varchar(3),
                AddParameter(cmd, "@keyaz", ParameterDirection.Input, Azienda.ToUpper, SqlDbType.NChar, 3)
                ''@codeVoce char(16),
                AddParameter(cmd, "@codeVoce", ParameterDirection.Input, pCodeVoce.Value, SqlDbType.NChar, 16)
                ''@codeVoceCliente char(16),
                AddParameter(cmd, "@codeVoceCliente", ParameterDirection.Input, pCodeVoceCliente.Value, SqlDbType.NChar, 16)
                ''@inserimentoInDaSaldare bit --1=inserimento non effettuato
                ''                            --0=inserimento effettuato -> lo segniamo come spedito e ricevuto
                AddParameter(cmd, "@inserimentoInDaSaldare", ParameterDirection.Input, 0, SqlDbType.Bit, 1)
                Dim pCodeVoceRicevuta As SqlParameter = AddParameter(cmd, "@codeVoceRicevuta", ParameterDirection.Output, "", SqlDbType.NChar, 16) ' @codeVoceRicevuta 
                AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)

                ' This is the only commit point. The output codes are read after the commit and
                ' used to add the new line to the last-articles grid.
                If cmd.ExecuteNonQuery() >= 1 Then
                    tr.Commit()
                    Dim codiceVoce As String = pCodeVoce.Value.ToString()
                    Dim codiceVoceInOrdineRicevuta As String = pCodeVoceRicevuta.Value.ToString()
                    'LOAD GRIGLIA ULTIMI ARTICOLI
                    FillGridUltimiArticoli(codiceVoce, codiceVoceInOrdineRicevuta, _gridUltimiArticoli, "ORDINI_SPEDITI", _rowOrdini, _ds, _codeVoceCliente, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico)

                    ' ClearInput empties the inputs on the whole control. The article total is
                    ' then reset, and the order total is recomputed from _ds for this order's
                    ' CODORDINE.
                    MetodiVari.ClearInput(Me)

                    _txtTotArticolo.Text = "0"
                    Dim total As Double = CalculateTotOrdine(_ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("CODORDINE").ToString, _ds)
                    WriteTextValue(_txtInsertTotOrdine, total)

                    ' -1 means no row of ULTIMI_ARTICOLI is selected. Modifica and Cancella index
                    ' ULTIMI_ARTICOLI with _rowUltArtIns, and Cancella tests it against 0.
                    _rowUltArtIns = -1

                    ' Passing False skips a second ClearInput; the call only resets the deposit
                    ' text and moves the focus to the barcode box.
                    Clear(_txtBarcodeArticolo, False)

                    res = True
                Else
                    ' The rollback covers the earlier steps as well, including the line inserted
                    ' and the counter saved.
                    RollBackTransaction(tr)
                    MSG_ERR(ERRORINSERTONTABLE & " ORDINI_SPEDITI", True)
                End If
            Else
                RollBackTransaction(tr)
                MSG_ERR(ERRORINSERTONTABLE & " ORDINI_SPEDITI", True)
            End If

        Catch ex As Exception
            ' tr is Nothing when the failure happens before BeginTransaction, for example when
            ' Open fails, so there is nothing to roll back.
            If Not IsNothing(tr) Then
                RollBackTransaction(tr)
            End If
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            ' Runs on every path, including errors, so the connection opened above is handled
            ' whatever the outcome.
            CheckConnection(_conn)
        End Try
        Return (res)
    End Function

    'code 1
    Public Function Modifica() As Boolean
        ' Updates the selected received line through SP_UPDATE_VOCI_RICEVUTE_ORDINE with a single
        ' call and no explicit transaction. The line is identified by the
        ' CODICEVOCE_OR_VOCECLIENTE value of ULTIMI_ARTICOLI at row _rowUltArtIns.
        Dim res As Boolean = False
        Dim cmd As SqlCommand = Nothing
        Dim RowIndexResume As Integer
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.LibOrdini)
            _conn.Open()

            cmd = _conn.CreateCommand
            cmd.CommandText = "SP_UPDATE_VOCI_RICEVUTE_ORDINE"
            cmd.CommandType = CommandType.StoredProcedure

            ' When editing starts from the article list, the list row is mapped to its
            ' ULTIMI_ARTICOLI row. Otherwise _rowUltArtIns must already hold a valid index; at -1,
            ' Rows(-1) throws, and the error is caught and reported.
            If _isProvByListaArticoli Then
                _rowUltArtIns = MetodiGriglie.RigaUltimiArticoli(_ds, _rowCurrListaArticoli)
            End If

            AddParameter(cmd, "@codeVoceRicevuta", ParameterDirection.Input, _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(_rowUltArtIns)("CODICEVOCE_OR_VOCECLIENTE"), SqlDbType.NChar, 16)
            AddParameter(cmd, "@codArticolo", ParameterDirection.Input, _codArticle, SqlDbType.NChar, 16)
            AddParameter(cmd, "@udm", ParameterDirection.Input, _cmbUnita.Text, SqlDbType.NVarChar, 5)
            AddParameter(cmd, "@quantita", ParameterDirection.Input, MettiVirgola(_txtQta.Text), SqlDbType.Float)
            AddParameter(cmd, "@denominazioneCliente", ParameterDirection.Input, _cmbClienti.Text, SqlDbType.NVarChar)
            ' The update also carries the "da saldare" checkbox, which the insert path never
            ' sends.
            AddParameter(cmd, "@daSaldare", ParameterDirection.Input, _chkDaSaldare.Checked, SqlDbType.Bit)
            AddParameter(cmd, "@prezzo", ParameterDirection.Input, MettiVirgola(_txtPrzAcq.Text), SqlDbType.Float)

            Dim pCodeVoce As SqlParameter = AddParameter(cmd, "@codiceVoce", ParameterDirection.Output, "", SqlDbType.NChar, 16)
            Dim pCodeVoceRicevuta As SqlParameter = AddParameter(cmd, "@codiceVoceInOrdineRicevuta", ParameterDirection.Output, "", SqlDbType.NChar, 16)

            AddParameter(cmd, "@keyaz", ParameterDirection.Input, Azienda.ToUpper, SqlDbType.NChar, 3)
            AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)

            If cmd.ExecuteNonQuery() >= 1 Then
                ' The scroll position and the current row are saved before
                ' UpdateGridUltimiArticoli changes the grid. They are restored right after it, so
                ' the user stays on the same line.
                RowIndexResume = _gridUltimiArticoli.PosizioneCorrenteVScroll
                Dim RowIndex As Integer = CType(_gridUltimiArticoli, DataGrid).CurrentRowIndex

                Dim codVoce As String = pCodeVoce.Value.ToString()
                Dim codVoceInOrdineRicevuta As String = pCodeVoceRicevuta.Value.ToString()
                UpdateGridUltimiArticoli(
                    codVoce,
                    codVoceInOrdineRicevuta,
                    _gridUltimiArticoli,
                    "ORDINI_SPEDITI",
                    _ds,
                    _TablesAlreadyAddedGridUltimiArticoli,
                    _isProvByOrdineAutomatico,
                    _codeVoceCliente,
                    _rowOrdini,
                    _rowUltArtIns,
                    _codArticle)

                _gridUltimiArticoli.VaiAllaRiga(RowIndexResume)
                CType(_gridUltimiArticoli, DataGrid).CurrentRowIndex = RowIndex

                ' With the default True, Clear empties all inputs through ClearInput before the
                ' totals are recomputed.
                Clear(_txtBarcodeArticolo)

                _txtTotArticolo.Text = "0"
                Dim total As Double = CalculateTotOrdine(_ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("CODORDINE").ToString, _ds)
                WriteTextValue(_txtInsertTotOrdine, total)

                _rowUltArtIns = -1

                Clear(_txtBarcodeArticolo, False)

                res = True
            Else
                ' A result of zero rows, meaning the line was not updated, ends here and returns
                ' False.
                MSG_ERR(ERRORUPDATEONTABLE & " ORDINI_DA_SALDARE", True)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
        Return (res)
    End Function

    'code 2
    Public Function Cancella() As Boolean
        ' What is deleted depends on the selected tab: tab 0 deletes the whole selected order, and
        ' tab 1 deletes a single received line. The connection is opened before the user is asked.
        ' If the user declines, Exit Function still runs the Finally block and returns False.
        Dim res As Boolean = False
        Dim cmd As SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.LibOrdini)
            _conn.Open()

            Select Case _tabRicezione.SelectedIndex
                Case 0
                    If MSG_QUESTION("Procedere con l'eliminazione dell' Intero Ordine ?", True) Then
                        If _rowOrdini >= 0 Then
                            cmd = _conn.CreateCommand
                            cmd.CommandText = "SP_DELETE_ORDINI_SPEDITI"
                            cmd.CommandType = CommandType.StoredProcedure
                            ' The order code goes in as InputOutput with no size given, and the
                            ' returned value is not read.
                            Dim p As SqlParameter = AddParameter(cmd, "@codiceOrdine", ParameterDirection.InputOutput, _ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("CODORDINE"), SqlDbType.NChar)
                            AddParameter(cmd, "@keyaz", ParameterDirection.Input, Azienda.ToUpper, SqlDbType.NChar, 3)
                            AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)

                            If cmd.ExecuteNonQuery() >= 1 Then
                                ' After the database delete, this order's lines are removed from
                                ' the last-articles grid and the header grid is refilled from _ds.
                                ' _rowOrdini is reset because the deleted row no longer exists.
                                DeleteArticoliFromUltimiArticoliByCodOrdine(_ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("CODORDINE").ToString, _gridUltimiArticoli, "ORDINI_SPEDITI", _ds, _rowUltArtIns, _countRigheArticoliEliminati, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico, _codeVoceCliente)

                                PopolaGridFromDataTable("ORDINI_SPEDITI", _gridIntestazioni, _ds, _TablesAlreadyAdded)

                                _rowOrdini = -1

                                Clear(_txtDenFornitore)

                                res = True

                            End If
                        End If
                    Else
                        Exit Function
                    End If

                Case 1
                    If MSG_QUESTION("Procedere con l'eliminazione della riga ?", True) Then
                        If _isProvByListaArticoli Then
                            _rowUltArtIns = MetodiGriglie.RigaUltimiArticoli(_ds, _rowCurrListaArticoli)
                        End If
                        ' Deletion runs only with a valid selected line. At -1 nothing happens,
                        ' and the method returns False without a message.
                        If (_rowUltArtIns >= 0) Then
                            cmd = _conn.CreateCommand
                            cmd.CommandText = "SP_DELETE_VOCI_RICEVUTE_ORDINE"
                            cmd.CommandType = CommandType.StoredProcedure
                            ' @codeVoceRicevuta
                            AddParameter(cmd, "@codeVoceRicevuta", ParameterDirection.Input, _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(_rowUltArtIns)("CODICEVOCE_OR_VOCECLIENTE"), SqlDbType.NChar, 16)
                            ' @codiceVoce
                            Dim p1 As SqlParameter = AddParameter(cmd, "@codiceVoce", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                            ' The procedure returns both codes, and DeleteGridUltimiArticoli uses
                            ' them to remove the matching grid entry.
                            Dim p2 As SqlParameter = AddParameter(cmd, "@codiceVoceInOrdineRicevuta", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                            AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)

                            AddParameter(cmd, "@keyaz", ParameterDirection.Input, Azienda.ToUpper, SqlDbType.NChar, 3)
                            If cmd.ExecuteNonQuery() >= 1 Then
                                ' Only the scroll position is restored after the delete and
                                ' reload. The current row index is read but not set back.
                                Dim RowIndexResume As Integer = _gridUltimiArticoli.PosizioneCorrenteVScroll
                                Dim RowIndex As Integer = CType(_gridUltimiArticoli, DataGrid).CurrentRowIndex

                                Dim codVoce As String = p1.Value.ToString()
                                Dim codVoceInOrdineRicevuta As String = p2.Value.ToString()
                                DeleteGridUltimiArticoli(codVoce, codVoceInOrdineRicevuta, _gridUltimiArticoli, "ORDINI_SPEDITI", _ds, _rowUltArtIns, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico, _codeVoceCliente, _countRigheArticoliEliminati)
                                ' After the single entry is removed, the whole grid is reloaded
                                ' from _ds.
                                LoadGridUltimiArticoli(_gridUltimiArticoli, "ORDINI_SPEDITI", _ds, _codeVoceCliente, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico)

                                _gridUltimiArticoli.VaiAllaRiga(RowIndexResume)

                                _rowUltArtIns = -1

                                _txtTotArticolo.Text = "0"
                                ' The total uses _rowOrdini, which keeps its value here because
                                ' only a line was deleted, not the order.
                                Dim total As Double = CalculateTotOrdine(_ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("CODORDINE").ToString, _ds)
                                WriteTextValue(_txtInsertTotOrdine, total)

                                Clear(_txtBarcodeArticolo)

                                res = True

                            End If
                        End If
                    Else
                        Exit Function
                    End If
            End Select

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
        Return (res)
    End Function

#Region "Private Sub_Function"
    
    'code 3
    Public Function Ricevi() As Boolean
        ' Marks the selected order as received through SP_RECIVE_ORDINE, using the DDT number and
        ' date, the deposit and the reception date. It needs a selected order, a non-empty DDT
        ' number and a non-empty deposit. It proceeds only if loading the order's lines leaves at
        ' least one ULTIMI_ARTICOLI row for that CODICEORDINE. Otherwise it returns False and
        ' shows no message.
        Dim res As Boolean = False
        Dim cmd As SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.LibOrdini)
            _conn.Open()

            ' And, not AndAlso, is used, so all three tests are evaluated. None of them has side
            ' effects.
            If _rowOrdini > -1 And _txtNumeroDDT.Text.Equals("") = False And _cmbDeposito.Text.Equals("") = False Then
                ' The order's saved lines are loaded into ULTIMI_ARTICOLI first, so the count
                ' check below reflects the lines of this order.
                LoadArticoliInseritiByCodOrdine(_ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("CODORDINE").ToString(), _gridUltimiArticoli, "ORDINI_SPEDITI", _ds, _rowOrdini, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico, _codeVoceCliente)

                If _ds.Tables.Contains(GRIGLIAULTIMIARTICOLI) Then
                    ' Single quotes are doubled for the DataTable.Select filter. For example, the
                    ' code A'1 becomes the filter CODICEORDINE = 'A''1', which keeps the
                    ' expression valid.
                    Dim ultArticoli() As DataRow = _ds.Tables(GRIGLIAULTIMIARTICOLI).Select("CODICEORDINE = '" & _ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("CODORDINE").ToString.Replace("'", "''") & "'")

                    If ultArticoli.Length > 0 Then
                        cmd = _conn.CreateCommand
                        cmd.CommandType = CommandType.StoredProcedure
                        cmd.CommandText = "SP_RECIVE_ORDINE"
                        ' A timeout of 0 lets the procedure run without the command timeout limit.
                        cmd.CommandTimeout = 0
                        AddParameter(cmd, "@key", ParameterDirection.Input, Radice.ToUpper, SqlDbType.NChar, 3)
                        AddParameter(cmd, "@keyaz", ParameterDirection.Input, Azienda.ToUpper, SqlDbType.NChar, 3)
                        AddParameter(cmd, "@codiceOrdine", ParameterDirection.Input, _ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("CODORDINE").ToString, SqlDbType.NChar, 16)
                        AddParameter(cmd, "@numeroOrdine", ParameterDirection.Input, Integer.Parse(_ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("NUMEROORDINE").ToString), SqlDbType.Int)
                        AddParameter(cmd, "@denominazioneFornitore", ParameterDirection.Input, _ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("DENOMINAZIONEFORNITORE").ToString, SqlDbType.NVarChar, 100)
                        AddParameter(cmd, "@numeroDDT", ParameterDirection.Input, _txtNumeroDDT.Text, SqlDbType.NVarChar, 50)
                        AddParameter(cmd, "@dataDDT", ParameterDirection.Input, _dtpDataDDT.Value, SqlDbType.DateTime)
                        AddParameter(cmd, "@deposito", ParameterDirection.Input, _cmbDeposito.Text, SqlDbType.NVarChar, 200)
                        AddParameter(cmd, "@dataRicezione", ParameterDirection.Input, _dtpDataEvasione.Value, SqlDbType.DateTime)
                        ' parametro di output della SP
                        AddParameter(cmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                        AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)

                        If cmd.ExecuteNonQuery() >= 1 Then
                            ' Once the order is received, its lines leave the grid and the header
                            ' grid is refilled. The selection is reset and the view goes back to
                            ' the orders tab.
                            DeleteArticoliFromUltimiArticoliByCodOrdine(_ds.Tables("ORDINI_SPEDITI").Rows(_rowOrdini)("CODORDINE").ToString, _gridUltimiArticoli, "ORDINI_SPEDITI", _ds, _rowUltArtIns, _countRigheArticoliEliminati, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico, _codeVoceCliente)

                            PopolaGridFromDataTable("ORDINI_SPEDITI", _gridIntestazioni, _ds, _TablesAlreadyAdded)


                            _rowOrdini = -1

                            _tabRicezione.SelectedIndex = 0

                            Clear(_txtDenFornitore)

                            res = True

                        End If
                    End If
                End If


            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
        Return (res)
    End Function

    ''' <summary>
    ''' Clears all inputs when bool is True, then sets the deposit text and gives focus to
    ''' startObject. Because startObject is typed Object, Focus is resolved at run time, so an
    ''' argument without a Focus method fails only when this runs.
    ''' </summary>
    Public Sub Clear(ByVal startObject As Object, Optional ByVal bool As Boolean = True)

        If bool = True Then
            MetodiVari.ClearInput(Me)
        End If

        ' The deposit is set after ClearInput, so the value "1" survives the clearing.
        _cmbDeposito.Text = "1"

        startObject.Focus()
    End Sub

#End Region

End Class
