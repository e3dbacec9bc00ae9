' Four public operations of the OrdiniDaSaldare user control act on the order that is currently
' selected: adding a received item, changing an item, deleting an item or the whole order, and
' closing the order against a delivery note. Each one calls SQL Server stored procedures and then
' refreshes the control's grids and order total. They share the _conn connection, which is created
' when missing and reopened on each call, and the dataset _ds. They also share two row indexes:
' _rowOrdini points into the ORDINI_DA_SALDARE table and _rowUltArtIns into the
' GRIGLIAULTIMIARTICOLI table, and a successful operation resets the index it consumed to -1. Only
' Inserisci wraps its calls in a transaction; the other methods issue a single procedure call.
' Exceptions are shown through MSG_ERR, and CheckConnection runs in Finally on every path.
Imports ElriTor
Imports System.Data.SqlClient
Imports System.Drawing
Imports Microsoft.Office.Interop

Partial Public Class OrdiniDaSaldare
    Inherits System.Windows.Forms.UserControl

#Region "DaSaldare"

    ''' <summary>
    ''' Chains three stored procedures inside one transaction: the order line, then the received
    ''' line, then the to-be-settled line. Each step takes the codes output by the one before it.
    ''' The transaction commits only when all three report affected rows. A failing count rolls back
    ''' and shows ERRORINSERTONTABLE, and an exception rolls back whenever the transaction had
    ''' already been started. Returns True only after the commit and the grid refresh both complete.
    ''' </summary>
    Public Function Inserisci() As Boolean


        Dim trans As SqlTransaction = Nothing
        Dim comm As SqlCommand = Nothing
        Dim bRet As Boolean = False

        Try

            ' The connection field is shared by all four methods, so it is created only the first
            ' time and reused afterwards.
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            ' SqlConnection throws if ConnectionString is set or Open is called while the
            ' connection is still open, so a connection left open here ends up in the Catch.
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.LaFamigliaDB)
            _conn.Open()

            comm = _conn.CreateCommand()
            ' A command on a connection with a pending local transaction must have its Transaction
            ' property set, as it is just below, or ExecuteNonQuery throws. Under ReadUncommitted,
            ' reads made inside this transaction can see uncommitted changes from other sessions.
            trans = _conn.BeginTransaction(System.Data.IsolationLevel.ReadUncommitted)

            'PARTE 1: Inserimento nella tabella VoceInOrdine
            comm.CommandText = "SP_INSERT_VOCIINORDINE_IN_RICEZIONE"
            comm.CommandType = CommandType.StoredProcedure
            comm.Transaction = trans

            ' The progressive id is read through the same connection and transaction. It is kept
            ' in _iCount because the counter procedure later receives the same value.
            _iCount = GetProgIdVociInOrdineForCode(_conn, trans)
            AddParameter(comm, "@key", ParameterDirection.Input, ElriTor.AppParameters.Radice.ToUpper, SqlDbType.NVarChar, 3)
            AddParameter(comm, "@keyaz", ParameterDirection.Input, ElriTor.AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            AddParameter(comm, "@progid", ParameterDirection.Input, _iCount, SqlDbType.Int)
            ' Order number and supplier come from the selected header row. If _rowOrdini is -1,
            ' Rows(-1) throws and the Catch rolls the transaction back.
            AddParameter(comm, "@numeroOrdine", ParameterDirection.Input, Integer.Parse(_ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini)("NUMEROORDINE").ToString), SqlDbType.Int)
            AddParameter(comm, "@denominazioneFornitore", ParameterDirection.Input, _ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini)("DENOMINAZIONEFORNITORE").ToString, SqlDbType.NVarChar)
            AddParameter(comm, "@codArticolo", ParameterDirection.Input, _codArticle, SqlDbType.NChar, 16)
            AddParameter(comm, "@udm", ParameterDirection.Input, _cmbUnita.Text, SqlDbType.NVarChar, 5)
            AddParameter(comm, "@quantita", ParameterDirection.Input, MettiVirgola(_txtQta.Text), SqlDbType.Float)
            ' Double.Parse uses the current culture. A price that is empty or not numeric throws
            ' FormatException before anything is executed, and the transaction is then rolled
            ' back.
            AddParameter(comm, "@prezzo", ParameterDirection.Input, Double.Parse(_txtPrzAcq.Text), SqlDbType.Float)
            AddParameter(comm, "@denominazioneCliente", ParameterDirection.Input, _cmbClienti.Text, SqlDbType.VarChar)
            AddParameter(comm, "@ricevuto", ParameterDirection.Input, 0, SqlDbType.Bit, 1)
            AddParameter(comm, "@eliminato", ParameterDirection.Input, 0, SqlDbType.Bit, 1)
            AddParameter(comm, "@inserimentoInRicezione", ParameterDirection.Input, 1, SqlDbType.Bit, 1)

            ' The output parameters are kept in variables so their values stay readable after
            ' comm.Parameters.Clear() removes them from the command in the later steps.
            Dim codeVoce As SqlParameter = AddParameter(comm, "@codiceVoce", ParameterDirection.Output, "", SqlDbType.NChar, 16)
            Dim codeVoceCliente As SqlParameter = AddParameter(comm, "@codiceVoceCliente", ParameterDirection.Output, "", SqlDbType.NChar, 16)
            Dim isNewVoce As SqlParameter = AddParameter(comm, "@isNewVoceInOrdine", ParameterDirection.Output, 0, SqlDbType.Bit, 1)
            AddParameter(comm, "@codiceOperatore", ParameterDirection.Input, ElriTor.Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)

            Dim Ret As Integer = comm.ExecuteNonQuery

            ' The first procedure must report more than one affected row. For example, a count of
            ' 2 continues, while 1 or 0 rolls back and shows the insert error.
            If Ret > 1 Then
                ' The counter row is written with _iCount only when the procedure reports that it
                ' created a new order line rather than reusing one.
                If isNewVoce.Value = True Then

                    ' The same command object is reused for each step, so only the text and
                    ' parameters change. CommandType and Transaction stay set, and the old
                    ' parameters must be cleared or they would be sent to the next procedure.
                    comm.Parameters.Clear()
                    comm.CommandText = "SP_INSERT_CONTATOREVOCIINORDINE"
                    AddParameter(comm, "@count", ParameterDirection.Input, _iCount, SqlDbType.Int)
                    comm.ExecuteNonQuery()

                End If

                'PARTE 2: Inserimento nella tabella VoceInDDT
                'Inserimento del "Ricevuto"
                comm.Parameters.Clear()
                comm.CommandText = "SP_INSERT_VOCI_RICEVUTE_ORDINE_INDASALDARE"
                AddParameter(comm, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(comm, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                ' The two codes returned by step one link the received line to the order line and
                ' to the customer line.
                AddParameter(comm, "@codeVoce", ParameterDirection.Input, codeVoce.Value, SqlDbType.NChar, 16)
                AddParameter(comm, "@codeVoceCliente", ParameterDirection.Input, codeVoceCliente.Value, SqlDbType.NChar, 16)
                AddParameter(comm, "@inserimentoInDaSaldare", ParameterDirection.Input, 1, SqlDbType.Bit, 1)
                Dim codeVocePerRicevuto As SqlParameter = AddParameter(comm, "@codeVoceRicevuta", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                AddParameter(comm, "@codiceOperatore", ParameterDirection.Input, ElriTor.Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)

                Dim retInsertRicevuti As Double = comm.ExecuteNonQuery

                'PARTE 3: Inserimento nella tabella VoceDaSaldare
                'Inserimento in DaSaldare
                If retInsertRicevuti >= 1 Then

                    comm.Parameters.Clear()
                    comm.CommandText = "SP_INSERT_VOCI_DASALDARE_ORDINE"
                    ' Seeded with the code of the received line just created. It is declared
                    ' InputOutput, so the procedure can return a code through the same parameter.
                    Dim codeDaSaldare As SqlParameter = AddParameter(comm, "@codeVoceDaSaldare", ParameterDirection.InputOutput, codeVocePerRicevuto.Value, SqlDbType.NChar, 16)
                    AddParameter(comm, "@qtaDaSaldare", ParameterDirection.Input, Double.Parse(_txtQta.Text), SqlDbType.Float)
                    AddParameter(comm, "@codiceOperatore", ParameterDirection.Input, ElriTor.Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                    AddParameter(comm, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

                    Dim retInsertDaSaldare As Double = comm.ExecuteNonQuery

                    'Inserimento  in GriglieUltimiArticoli e Totale Ordine
                    If retInsertDaSaldare >= 1 Then
                        ' The commit comes before the UI refresh, which works only on _ds and on
                        ' the values already read from the output parameters.
                        trans.Commit()

                        ' codeVoce and codeVocePerRicevuto were removed from the command by Clear,
                        ' but the parameter objects still hold the values returned by the earlier
                        ' executions.
                        FillGridUltimiArticoli(codeVoce.Value.ToString, codeVocePerRicevuto.Value.ToString, _gridUltimiArticoli, "ORDINI_DA_SALDARE", _rowOrdini, _ds, _codeVoceCliente, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico)
                        Clear(_txtDenArticolo, True)
                        _txtTotArticolo.Text = "0"
                        ' The order total is recomputed from the dataset for the selected order
                        ' code and written back into the total box.
                        Dim totDaSaldare As Double = CalculateTotOrdine(_ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini)("CODORDINE").ToString, _ds)
                        WriteTextValue(_txtInsertTotOrdine, totDaSaldare)
                        ' Reset so that a later Modifica or Cancella cannot act on a grid row
                        ' chosen before this insert.
                        _rowUltArtIns = -1
                        Clear(_txtBarcodeArticolo, False)


                        bRet = True
                    Else
                        RollBackTransaction(trans)
                        MSG_ERR(ERRORINSERTONTABLE & " ORDINI_DA_SALDARE")
                    End If
                Else
                    RollBackTransaction(trans)
                    MSG_ERR(ERRORINSERTONTABLE & " ORDINI_DA_SALDARE")
                End If
            Else
                ' Reached when the first procedure reports one row or none, so nothing from this
                ' call is kept.
                RollBackTransaction(trans)
                MSG_ERR(ERRORINSERTONTABLE & " ORDINI_DA_SALDARE")
            End If


        Catch ex As Exception
            ' trans is still Nothing if Open or CreateCommand threw, in which case there is
            ' nothing to roll back.
            If Not IsNothing(trans) Then
                RollBackTransaction(trans)
            End If
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            CheckConnection(_conn)
        End Try

        Return bRet

    End Function

    ''' <summary>
    ''' Changes the arrived quantity and the to-be-settled flag of one line in the last-items grid,
    ''' using a single procedure call with no transaction. On success it refreshes that grid row and
    ''' the order total, and it keeps the grid's scroll position and selected row.
    ''' </summary>
    Public Function Modifica() As Boolean

        Dim comm As SqlCommand = Nothing
        Dim bRet As Boolean = False

        Try

            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.LaFamigliaDB)
            _conn.Open()

            comm = _conn.CreateCommand()

            'PARTE 3: Modifica su VoceDaSaldare
            comm.CommandText = "SP_UPDATE_VOCI_DASALDARE_ORDINE"
            comm.CommandType = CommandType.StoredProcedure

            ' When the edit starts from the list-articles grid, that grid's current row is
            ' translated into the matching row index of GRIGLIAULTIMIARTICOLI.
            If _isProvByListaArticoli Then
                _rowUltArtIns = MetodiGriglie.RigaUltimiArticoli(_ds, _rowCurrListaArticoli)
            End If

            ' The line is identified by CODICEVOCE_OR_VOCECLIENTE. With no line selected
            ' (_rowUltArtIns = -1), Rows(-1) throws before the database is touched, and the error
            ' is shown by the Catch.
            AddParameter(comm, "@codeVoceDaSaldare", ParameterDirection.Input, _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(_rowUltArtIns)("CODICEVOCE_OR_VOCECLIENTE"), SqlDbType.NChar, 16)
            AddParameter(comm, "@quantitaArrivata", ParameterDirection.Input, MettiVirgola(_txtQta.Text), SqlDbType.Float)
            ' The checkbox state is sent as a bit, so True becomes 1 and False becomes 0.
            AddParameter(comm, "@daSaldare", ParameterDirection.Input, _chkDaSaldare.Checked, SqlDbType.Bit, 1)
            Dim codeVocePerRicevuto As SqlParameter = AddParameter(comm, "@codiceVoce", ParameterDirection.Output, "", SqlDbType.NChar, 16)
            Dim codeVoceDaSaldare As SqlParameter = AddParameter(comm, "@codiceVoceInOrdineDaSaldare", ParameterDirection.Output, "", SqlDbType.NChar, 16)
            AddParameter(comm, "@codiceOperatore", ParameterDirection.Input, ElriTor.Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
            AddParameter(comm, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

            Dim retUpdateDaSaldare As Double = comm.ExecuteNonQuery

            'Aggiornamento  in GriglieUltimiArticoli e Totale Ordine
            If retUpdateDaSaldare >= 1 Then

                ' Both values are captured before the grid is updated and then reapplied. For
                ' example, if the grid is scrolled to row 20 with row 23 selected, it returns to
                ' row 20 with row 23 still current.
                Dim posSelRow As Integer = _gridUltimiArticoli.PosizioneCorrenteVScroll
                Dim currRow As Integer = _gridUltimiArticoli.CurrentRowIndex

                UpdateGridUltimiArticoli(codeVocePerRicevuto.Value.ToString, codeVoceDaSaldare.Value.ToString, _
                                         _gridUltimiArticoli, "ORDINI_DA_SALDARE", _ds, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico, _codeVoceCliente, _
                                         _rowOrdini, _rowUltArtIns, _codArticle)

                _gridUltimiArticoli.VaiAllaRiga(posSelRow)
                _gridUltimiArticoli.CurrentRowIndex = currRow


                Clear(_txtDenArticolo, True)
                _txtTotArticolo.Text = "0"
                Dim totDaSaldare As Double = CalculateTotOrdine(_ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini)("CODORDINE").ToString, _ds)
                WriteTextValue(_txtInsertTotOrdine, totDaSaldare)
                _rowUltArtIns = -1
                Clear(_txtBarcodeArticolo, False)

                bRet = True

            Else
                ' With zero affected rows, nothing is refreshed and _rowUltArtIns keeps its value,
                ' so the user can retry on the same line.
                MSG_ERR(ERRORUPDATEONTABLE & " ORDINI_DA_SALDARE")
            End If

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))

        Finally
            CheckConnection(_conn)
        End Try

        Return bRet

    End Function

    ''' <summary>
    ''' The selected tab decides the scope. Tab 0 deletes the whole selected order, and tab 1
    ''' deletes one line from the last-items grid. Both ask for confirmation first. Any other tab
    ''' index does nothing and returns False.
    ''' </summary>
    Public Function Cancella() As Boolean

        Dim bRet As Boolean = False

        Dim comm As SqlCommand = Nothing

        Try

            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.LaFamigliaDB)
            _conn.Open()

            Select Case _tabDaSaldare.SelectedIndex

                Case 0      'Eliminazione dell'intero ordine

                    ' Exit Function on refusal still runs the Finally block, and it returns the
                    ' function's default value of False rather than bRet.
                    If MSG_QUESTION("Procedere con l'eliminazione dell' Intero Ordine ?") Then

                        ' With no order selected, nothing is deleted and no message appears; the
                        ' method simply returns False.
                        If _rowOrdini >= 0 Then

                            comm = _conn.CreateCommand()

                            comm.CommandText = "SP_DELETE_ORDINI_DASALDARE"
                            comm.CommandType = CommandType.StoredProcedure

                            ' The parameter is declared InputOutput, but its value is not read
                            ' after the call.
                            Dim codiceOrdine As SqlParameter = AddParameter(comm, "@codiceOrdine", ParameterDirection.InputOutput, _ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini)("CODORDINE"), SqlDbType.NChar, 16)
                            AddParameter(comm, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                            AddParameter(comm, "@codiceOperatore", ParameterDirection.Input, ElriTor.Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                            Dim Ret As Integer = comm.ExecuteNonQuery

                            If Ret >= 1 Then

                                ' The order code is read again from _rowOrdini here, so _rowOrdini
                                ' must not be reset until these refresh calls have run.
                                DeleteArticoliFromUltimiArticoliByCodOrdine(_ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini)("CODORDINE").ToString, _gridUltimiArticoli, _
                                                                            "ORDINI_DA_SALDARE", _ds, _rowUltArtIns, _countRigheArticoliEliminati, _TablesAlreadyAddedGridUltimiArticoli, _
                                                                            _isProvByOrdineAutomatico, _codeVoceCliente)
                                PopolaGridFromDataTable("ORDINI_DA_SALDARE", _gridIntestazioni, _ds, _TablesAlreadyAdded)
                                ' -1 marks that no order is selected, which is the value Salda's
                                ' guard and this method's tab 0 guard test against.
                                _rowOrdini = -1
                                Clear(_txtDenFornitore, True)
                                bRet = True
                            End If
                        End If
                    Else
                        Exit Function
                    End If

                Case 1
                    ' Declining this prompt skips the delete and returns False without leaving
                    ' through Exit Function.
                    If MSG_QUESTION("Procedere con l'eliminazione della riga ?") Then

                        ' Same translation from a list-articles row to a last-items row as in
                        ' Modifica.
                        If _isProvByListaArticoli Then
                            _rowUltArtIns = MetodiGriglie.RigaUltimiArticoli(_ds, _rowCurrListaArticoli)
                        End If

                        If _rowUltArtIns >= 0 Then

                            comm = _conn.CreateCommand()
                            comm.CommandText = "SP_DELETE_VOCI_DASALDARE_ORDINE"
                            comm.CommandType = CommandType.StoredProcedure

                            AddParameter(comm, "@codeVoceDaSaldare", ParameterDirection.Input, _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(_rowUltArtIns)("CODICEVOCE_OR_VOCECLIENTE"), SqlDbType.NChar, 16)
                            Dim codeVoce As SqlParameter = AddParameter(comm, "@codiceVoce", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                            Dim codeVoceDaSaldare As SqlParameter = AddParameter(comm, "@codiceVoceInOrdineDaSaldare", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                            AddParameter(comm, "@codiceOperatore", ParameterDirection.Input, ElriTor.Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                            AddParameter(comm, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                            Dim Ret As Integer = comm.ExecuteNonQuery

                            If Ret >= 1 Then

                                Dim posSelRow As Integer = _gridUltimiArticoli.PosizioneCorrenteVScroll
                                Dim currRow As Integer = _gridUltimiArticoli.CurrentRowIndex

                                ' The line is removed from the dataset and the grid is then
                                ' reloaded from it. Only the scroll position is reapplied
                                ' afterwards; CurrentRowIndex is not restored here.
                                DeleteGridUltimiArticoli(codeVoce.Value.ToString, codeVoceDaSaldare.Value.ToString, _gridUltimiArticoli, "ORDINI_DA_SALDARE", _ds, _rowUltArtIns, _TablesAlreadyAddedGridUltimiArticoli, _
                                                         _isProvByOrdineAutomatico, _codeVoceCliente, _countRigheArticoliEliminati)


                                LoadGridUltimiArticoli(_gridUltimiArticoli, "ORDINI_DA_SALDARE", _ds, _codeVoceCliente, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico)

                                _gridUltimiArticoli.VaiAllaRiga(posSelRow)
                                _rowUltArtIns = -1
                                _txtTotArticolo.Text = "0"
                                ' The order total still needs _rowOrdini to point at the order,
                                ' which is the case because deleting a single line does not clear
                                ' the order selection.
                                Dim totDaSaldare As Double = CalculateTotOrdine(_ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini)("CODORDINE").ToString, _ds)
                                WriteTextValue(_txtInsertTotOrdine, totDaSaldare)
                                Clear(_txtBarcodeArticolo, True)
                                bRet = True

                            End If
                        End If
                    End If

            End Select

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))

        Finally
            CheckConnection(_conn)
        End Try

        Return bRet

    End Function

    ''' <summary>
    ''' Closes the selected order against a delivery note through SP_EVADI_ORDINE, using the DDT
    ''' number and date, the depot and the receipt date. It returns False with no message when an
    ''' order, DDT number or depot is missing, or when the order has no lines in the last-items
    ''' table.
    ''' </summary>
    Public Function Salda() As Boolean

        Dim retComm As Double
        Dim comm As SqlCommand = Nothing
        Dim bRet As Boolean = False

        Try

            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.LaFamigliaDB)
            _conn.Open()

            ' All three conditions must hold: an order row is selected, the DDT number is not
            ' empty and the depot is not empty.
            If (_rowOrdini > -1 And Not _txtNumeroDDT.Text.Equals("") And Not _cmbDeposito.Text.Equals("")) Then

                ' The order's inserted items are loaded into the last-items table first, so the
                ' check below counts the current lines of this order.
                LoadArticoliInseritiByCodOrdine(_ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini)("CODORDINE").ToString, _gridUltimiArticoli, "ORDINI_DA_SALDARE", _ds, _rowOrdini, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico, _codeVoceCliente)

                ' The table may not exist in the dataset at all, in which case the order is not
                ' closed and False is returned.
                If _ds.Tables.Contains(GRIGLIAULTIMIARTICOLI) Then

                    'controllo se tra gli articoli inseriti nella grigliaultimiarticoli quelli relativi all'ordine da saldare siano inseriti quantità
                    'in seguito ad una ricezione (inserimentoInRicezione=1).Solo se almeno un articolo è stato ricevuto allora evado l'ordine,
                    'in questo modo posso mantenere in lista gli ordini da saldare nel caso nn siano stati ricevuti articoli.

                    Dim vociRicevute() As DataRow = _ds.Tables(GRIGLIAULTIMIARTICOLI).Select("CODICEORDINE = '" & _ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini)("CODORDINE").ToString & "'")

                    ' For example, three matching rows lead to the order being closed, while zero
                    ' matching rows leave the order listed and return False.
                    If vociRicevute.Length > 0 Then

                            comm = _conn.CreateCommand()
                            comm.CommandType = CommandType.StoredProcedure
                            comm.CommandText = "SP_EVADI_ORDINE"

                            AddParameter(comm, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                            AddParameter(comm, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                            AddParameter(comm, "@codiceOrdine", ParameterDirection.Input, _ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini)("CODORDINE").ToString, SqlDbType.NChar, 16)
                            AddParameter(comm, "@numeroOrdine", ParameterDirection.Input, Integer.Parse(_ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini)("NUMEROORDINE").ToString), SqlDbType.Int)
                            AddParameter(comm, "@denominazioneFornitore", ParameterDirection.Input, _ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini)("DENOMINAZIONEFORNITORE").ToString, SqlDbType.NVarChar, 100)
                            AddParameter(comm, "@numeroDDT", ParameterDirection.Input, _txtNumeroDDT.Text, SqlDbType.NVarChar, 50)
                            ' Both dates are taken directly from the date pickers, including their
                            ' time part.
                            AddParameter(comm, "@dataDDT", ParameterDirection.Input, _dtpDataDDT.Value, SqlDbType.DateTime)
                            AddParameter(comm, "@deposito", ParameterDirection.Input, _cmbDeposito.Text, SqlDbType.NVarChar, 200)
                            AddParameter(comm, "@dataRicezione", ParameterDirection.Input, _dtpDataEvasione.Value, SqlDbType.DateTime)
                                ' The output code is added to the parameters, but its value is not
                                ' read afterwards.
                                AddParameter(comm, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                                AddParameter(comm, "@codiceOperatore", ParameterDirection.Input, ElriTor.Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)

                                ' The order counts as closed only when the procedure reports at
                                ' least one affected row; zero leaves the UI unchanged.
                                retComm = comm.ExecuteNonQuery()

                                If retComm >= 1 Then
                                    ' The closed order's lines are removed from the last-items
                                    ' grid before the header grid is repopulated.
                                    DeleteArticoliFromUltimiArticoliByCodOrdine(_ds.Tables("ORDINI_DA_SALDARE").Rows(_rowOrdini)("CODORDINE").ToString, _gridUltimiArticoli, _
                                    "ORDINI_DA_SALDARE", _ds, _rowUltArtIns, _countRigheArticoliEliminati, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico, _codeVoceCliente)

                                    PopolaGridFromDataTable("ORDINI_DA_SALDARE", _gridIntestazioni, _ds, _TablesAlreadyAdded)
                                    _rowOrdini = -1
                                    ' Switches back to the header tab, since no order is selected
                                    ' after _rowOrdini is reset.
                                    _tabDaSaldare.SelectedIndex = 0
                                    Clear(_txtDenFornitore, True)
                                    bRet = True
                                End If

                    End If

                End If
            End If

            
        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))

        Finally
            ' Runs on every path, including when the preconditions fail and no command is issued.
            CheckConnection(_conn)
        End Try




        Return bRet

    End Function

#End Region
End Class
