' Saves packages (confezioni) for an article being edited in A030_ArticoliAnagrafica. New packages
' go to a temporary table through a stored procedure and a counter update. Existing ones are
' updated in the permanent table, and a delete targets one table or the other depending on the
' mode. Insert and update share one SqlCommand and one ReadUncommitted transaction per click. The
' helpers report back through a ByRef errCode: 0 means success, -1 a database failure, and -2 a
' validation failure that has already been rolled back and shown. After a successful save the
' caller's package list is updated, the form goes back to ADD mode and reloads, and the save
' handler then closes the form.
Imports ElriTor
Imports ElriTor.GestioneErrori
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.Values
Imports ElriTor.VisualizzazioneMessaggi
Imports System.Data.SqlClient

Partial Public Class A027_Confezioni
    Inherits System.Windows.Forms.Form

#Region "Dichiarazioni"
#End Region

#Region "Bottoni"

    Private Sub _bnRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Try
            Dim f As Z010_RicercaGeneralizzata
            ' Opens the generalized search modally over ARTICOLI for the RETAIL application,
            ' passing this form as the first argument. Nothing is read back here after ShowDialog,
            ' and the dialog is disposed as soon as it closes.
            f = New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "ARTICOLI", ValueCallerToReturned.ARTICOLI, ModalityQuery.STANDARD, "", Applicativo.RETAIL)
            f.ShowDialog(Me)
            f.Dispose()
        Catch ex As Exception
            ' Any failure while building or showing the dialog is traced and shown, so the form
            ' stays usable.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnInserisce_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _bnInserisce.Click
        Dim cmd As SqlCommand = Nothing
        Dim errCode As Short
        Try
            ' The shared _conn field is created on first use. Its connection string is reset
            ' before each Open, and the Finally block calls CheckConnection on every exit path,
            ' including the early Exit Sub calls inside the Try.
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection(Applicativo.RETAIL)
            _conn.Open()

            '---------controllo che i campi obbligatori siano riempiti---------
            If CheckIsEmpty() = True Then Exit Sub
            '-----------------------------------------------------------------

            '-----------controllo se qualche campo è non numerico-------------
            If CheckIsNotNumeric() = True Then Exit Sub
            '-----------------------------------------------------------------

            Dim trans As SqlTransaction
            ' ReadUncommitted lets reads inside this transaction see uncommitted rows of other
            ' sessions. The insert, the counter update and the update all run under this one
            ' transaction.
            trans = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)
            ' A single command object is shared. InsertConfezione fills it, and
            ' InsertContatoreConfTemporanee then clears its parameters and reuses it with the same
            ' CommandType and Transaction.
            cmd = _conn.CreateCommand

            'inserimento nella tabella CONFEZIONI
            errCode = 0

            'inserimento temp
            If _bnInserisce.Text = _DG("00170535") Or _bnInserisce.Text = _DG("00170536") And _modConfezioni = ModalityConfezioni.ADD Then
                ' A zero quantity is refused before anything is written. The transaction is
                ' already open, so it must be rolled back before leaving. Double.Parse is expected
                ' to succeed here because CheckIsNotNumeric ran first.
                If Double.Parse(_txtQtaInConfezione.Text) = 0 Then
                    MSG_INFO("La quantità in Confezione non può essere 0 !", True)
                    RollBackTransaction(trans)
                    Exit Sub
                End If
                Me.InsertConfezione(_conn, cmd, trans, errCode)
                ' On -2 the helper has already rolled back and shown its own message, so the
                ' handler just leaves. On -1 an extra update-error message is shown first.
                Select Case errCode
                    Case -1
                        MSG_ERR(ERRORUPDATEONTABLE & " CONFEZIONI", True)
                        Exit Sub
                    Case -2
                        Exit Sub
                End Select
                'aggiornamento del contatore con il + 1
                Me.InsertContatoreConfTemporanee(cmd, errCode)
                ' Any nonzero code from the counter step aborts before Commit, so the temporary
                ' row and the counter are only committed together.
                Select Case errCode
                    Case Is <> 0
                        MSG_ERR(ERRORINSERTONTABLE, True)
                        Exit Sub
                End Select

                trans.Commit()

                'qua passo i parametri al chiamante in modo tale da sapere se on load dell'anagrafica 
                'dovrà leggere i dati da db o dati in memoria temp
                If _bnInserisce.Text = _DG("00170537") Then
                    ' A _codeIdTemporaneo of 0 marks the first temporary package in this session.
                    ' It takes the current _iCount, and the caller receives the value so its later
                    ' loads can find the temporary rows.
                    If _codeIdTemporaneo = 0 Then
                        _codeIdTemporaneo = _iCount
                        CType(_chiamante, A030_ArticoliAnagrafica).CodiceIdTemporaneoConfezioni = _codeIdTemporaneo
                    End If
                    ' _codeTemp comes from the @pProgId output of the insert and becomes the list
                    ' key. CInt rounds a fractional quantity to the nearest even number at .5, so
                    ' a text of 2.5 is listed as 2.
                    CType(_chiamante, A030_ArticoliAnagrafica).AddNewRowOnListConfezioni(_codeTemp, _denTemp, CInt(_txtQtaInConfezione.Text), True)
                ElseIf _bnInserisce.Text = _DG("00170538") Then
                    ' For this caption the old row, keyed by _previousCode, is removed first and
                    ' then re-added under the new temporary code, so the list never shows both.
                    CType(_chiamante, A030_ArticoliAnagrafica).DeleteRowOnListConfezioni(_previousCode)
                    CType(_chiamante, A030_ArticoliAnagrafica).AddNewRowOnListConfezioni(_codeTemp, _denTemp, CInt(_txtQtaInConfezione.Text), True)
                End If

                ' Setting the mode back to ADD also keeps the EDIT block below from running during
                ' this same click, because that block requires the EDIT mode.
                _modConfezioni = ModalityConfezioni.ADD
                _codeConfezione = ""
                SOSTITUTO_EVENTO_LOAD()
                _bnAnnulla.Text = _DG("00170539")
                _bnInserisce.Text = _DG("00170540")
                _codAzienda = AppParameters.Azienda
            End If

            'modifica temp
            If (_bnInserisce.Text = _DG("00170541")) And _modConfezioni = ModalityConfezioni.EDIT Then
                ' In edit mode the quantity is compared numerically with the stored one (12 and
                ' 12.0 count as equal). Any real change is refused and the open transaction is
                ' rolled back.
                If Double.Parse(_txtQtaInConfezione.Text) <> Double.Parse(_confezione.Quantita) Then
                    MSG_INFO("Per modificare la quantità in Confezione Eliminare  e ricreare la confezione!", True)
                    RollBackTransaction(trans)
                    Exit Sub
                End If
                Me.UpdateConfezioni(_conn, trans, cmd, errCode)
                Select Case errCode
                    Case -1
                        MSG_ERR(ERRORUPDATEONTABLE & " CONFEZIONI", True)
                        Exit Sub
                    Case -2
                        Exit Sub
                End Select

                trans.Commit()
                ' The caller's row is refreshed only after Commit, keyed by the unchanged
                ' _codeConfezione, with the new description and the quantity converted by CInt.
                CType(_chiamante, A030_ArticoliAnagrafica).UpdateRowOnListConfezioni(_codeConfezione, _denTemp, CInt(_txtQtaInConfezione.Text))

                _modConfezioni = ModalityConfezioni.ADD
                _codeConfezione = ""
                SOSTITUTO_EVENTO_LOAD()
                _bnAnnulla.Text = _DG("00170542")
                _bnInserisce.Text = _DG("00170543")
                _codAzienda = AppParameters.Azienda
            End If

            ' Reached after a successful save or when neither block matched the caption and mode.
            ' Every early Exit Sub above skips this, so the form stays open on errors.
            Me.Close()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the SP_UPDATE_CONFEZIONI parameter list from the form fields and executes it inside
    ''' the caller's transaction. Before executing, it checks that the supplier package code and the
    ''' barcode are not already taken. When a check fails, it rolls back, sets errCode to -2 and
    ''' shows a message itself.
    ''' </summary>
    Private Sub UpdateConfezioni(ByVal cConn As SqlConnection, ByVal trans As SqlTransaction, ByVal cmd As SqlCommand, ByRef errCode As Short)
        Try
            'dati nella tabella Confezioni
            With cmd
                ' SqlClient requires a command on a connection with a pending transaction to carry
                ' that transaction, so it is assigned before executing.
                .Transaction = trans
                .CommandText = "SP_UPDATE_CONFEZIONI"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cmd, "@code", ParameterDirection.Input, _codeConfezione, SqlDbType.NChar, 16)
                ' The description is built as "CONF. " plus the package text, a localized fragment
                ' and the quantity text. For package BOX with quantity 6 it starts "CONF. BOX" and
                ' ends in "6". It is also stored in _denTemp for the caller's list.
                _denTemp = "CONF. " & _txtConfezione.Text & _DG("00170544") & _txtQtaInConfezione.Text
                AddParameter(cmd, "@denominazione", ParameterDirection.Input, _denTemp, SqlDbType.VarChar, 0)
                'Check existence for field codficeconffornitore
                If GetIsAlreadyPresent(cConn, trans, _codeConfezione, _txtCodConfFornitore.Text, GetCodFornitore(_conn, _txtFornitore.Text, trans), ModalityIsPresent.USEFORNITORE, errCode) Then
                    RollBackTransaction(trans)
                    errCode = -2
                    MSG_ERR(ERROR_ON_INSERT_ARTICOLI_TAB_CODARTFORN_ESISTENTE, True)
                    Exit Sub
                Else
                    If errCode = 0 Then
                        AddParameter(cmd, "@codiceConfFornitore", ParameterDirection.Input, _txtCodConfFornitore.Text, SqlDbType.NChar, 16)
                    Else
                        RollBackTransaction(trans)
                        errCode = -2
                        MSG_ERR(ERROR_GENERAL, True)
                        Exit Sub
                    End If
                End If
                ' Double.Parse uses the current culture, so the decimal separator typed in the
                ' text boxes must match it.
                AddParameter(cmd, "@scontoacq", ParameterDirection.Input, Double.Parse(_txtScontoAcquisto.Text), SqlDbType.Float, 0)
                AddParameter(cmd, "@maggiorazioneacq", ParameterDirection.Input, Double.Parse(_txtMaggAcquisto.Text), SqlDbType.Float, 0)
                AddParameter(cmd, "@aliqscontoacq", ParameterDirection.Input, Double.Parse(_txtAliqScontoAcquisto.Text), SqlDbType.Float, 0)
                AddParameter(cmd, "@aliqmaggiorazioneacq", ParameterDirection.Input, Double.Parse(_txtAliqMaggAcquisto.Text), SqlDbType.Float, 0)

                AddParameter(cmd, "@scontoven", ParameterDirection.Input, Double.Parse(_txtScontoVendita.Text), SqlDbType.Float, 0)
                AddParameter(cmd, "@maggiorazioneven", ParameterDirection.Input, Double.Parse(_txtMaggVendita.Text), SqlDbType.Float, 0)
                AddParameter(cmd, "@aliqscontoven", ParameterDirection.Input, Double.Parse(_txtAliqScontoVendita.Text), SqlDbType.Float, 0)
                AddParameter(cmd, "@aliqmaggiorazioneven", ParameterDirection.Input, Double.Parse(_txtAliqMaggVendita.Text), SqlDbType.Float, 0)

                AddParameter(cmd, "@denominazionefornitore", ParameterDirection.Input, _txtFornitore.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@prezzoacq", ParameterDirection.Input, Double.Parse(_txtPrezzoAcquisto.Text), SqlDbType.Float, 0)
                AddParameter(cmd, "@prezzovendita", ParameterDirection.Input, Double.Parse(_txtPrezzoVendita.Text), SqlDbType.Float, 0)

                AddParameter(cmd, "@qta", ParameterDirection.Input, Double.Parse(_txtQtaInConfezione.Text), SqlDbType.Float, 0)
                ' The barcode check follows the same pattern as the supplier code check. The
                ' @codebarcode parameter is added only when the code is free and errCode is still
                ' 0.
                If GetIsAlreadyPresent(cConn, trans, _codeConfezione, _txtCodiceABarre.Text, "", ModalityIsPresent.USEBARCODE, errCode) Then
                    RollBackTransaction(trans)
                    errCode = -2
                    MSG_ERR(ERROR_ON_INSERT_ARTICOLI_TAB_BARCODE_ESISTENTE, True)
                    Exit Sub
                Else
                    If errCode = 0 Then
                        AddParameter(cmd, "@codebarcode", ParameterDirection.Input, _txtCodiceABarre.Text, SqlDbType.NChar, 0)
                    Else
                        RollBackTransaction(trans)
                        errCode = -2
                        MSG_ERR(ERROR_GENERAL, True)
                        Exit Sub
                    End If
                End If

                AddParameter(cmd, "@confqta", ParameterDirection.Input, Double.Parse(_txtGiacenza.Text), SqlDbType.Float, 0)
                AddParameter(cmd, "@valorescmaggacq", ParameterDirection.Input, Double.Parse(_txtValScontoMaggAcquisto.Text), SqlDbType.Float, 0)
                AddParameter(cmd, "@valorescmaggven", ParameterDirection.Input, Double.Parse(_txtValScontoMaggVendita.Text), SqlDbType.Float, 0)
                AddParameter(cmd, "@isdefault", ParameterDirection.Input, _chkConfDefault.Checked, SqlDbType.Bit, 0)
                AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)

                ' Zero affected rows means no package matched the code. The error is shown here,
                ' and the caller shows a second message on -1.
                Dim rowsAffected As Integer = .ExecuteNonQuery
                If rowsAffected = 0 Then
                    MSG_ERR(ERRORUPDATEONTABLE & " CONFEZIONI", True)
                    errCode = -1
                End If
            End With
        Catch ex As Exception
            ' Exceptions are only traced, not shown. errCode -1 tells the caller to report the
            ' failure.
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Must run after InsertConfezione on the same command, since it relies on the CommandType,
    ''' Transaction and connection that call left set. It writes the current _iCount through
    ''' SP_INSERT_CONTATORE_CONFEZIONITEMPORANEE.
    ''' </summary>
    Private Sub InsertContatoreConfTemporanee(ByVal cmd As SqlCommand, ByRef errCode As Short)
        Try
            With cmd
                ' Clearing the parameters drops everything InsertConfezione added, including the
                ' @pProgId output, so only @count is sent.
                .Parameters.Clear()
                .CommandText = "SP_INSERT_CONTATORE_CONFEZIONITEMPORANEE"
                AddParameter(cmd, "@count", ParameterDirection.Input, _iCount, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the package into the temporary table through SP_INSERT_CONFEZIONITEMPORANEE. The new
    ''' row id comes back in _codeTemp through an output parameter. Validation failures follow the
    ''' same rollback-and-return -2 pattern as UpdateConfezioni.
    ''' </summary>
    Private Sub InsertConfezione(ByVal cConn As SqlConnection, ByVal cmd As SqlCommand, ByVal trans As SqlTransaction, ByRef errCode As Short)
        Try
            'dati nella tabella Confezioni temporanea
            With cmd
                .CommandText = "SP_INSERT_CONFEZIONITEMPORANEE"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans
                ' GetProgIdForCode runs within the same transaction just before _iCount is sent as
                ' @progid. The same _iCount is later written by the counter procedure and can
                ' become _codeIdTemporaneo.
                GetProgIdForCode(cConn, trans)
                AddParameter(cmd, "@progid", ParameterDirection.Input, _iCount, SqlDbType.Int, 0)
                AddParameter(cmd, "@codId", ParameterDirection.Input, _codeIdTemporaneo, SqlDbType.Int, 0)
                _denTemp = "CONF. " & _txtConfezione.Text & _DG("00170545") & _txtQtaInConfezione.Text
                AddParameter(cmd, "@denominazione", ParameterDirection.Input, _denTemp, SqlDbType.NVarChar, 0)
                If GetIsAlreadyPresent(cConn, trans, "", _txtCodConfFornitore.Text, GetCodFornitore(_conn, _txtFornitore.Text, trans), ModalityIsPresent.USEFORNITORE, errCode) Then
                    RollBackTransaction(trans)
                    errCode = -2
                    MSG_ERR(ERROR_ON_INSERT_ARTICOLI_TAB_CODARTFORN_ESISTENTE, True)
                    Exit Sub
                Else
                    If errCode = 0 Then
                        AddParameter(cmd, "@codiceConfFornitore", ParameterDirection.Input, _txtCodConfFornitore.Text, SqlDbType.NChar, 16)
                    Else
                        RollBackTransaction(trans)
                        errCode = -2
                        MSG_ERR(ERROR_GENERAL, True)
                        Exit Sub
                    End If
                End If

                AddParameter(cmd, "@scontoacq", ParameterDirection.Input, Double.Parse(_txtScontoAcquisto.Text), SqlDbType.Float, 0)
                AddParameter(cmd, "@maggiorazioneacq", ParameterDirection.Input, Double.Parse(_txtMaggAcquisto.Text), SqlDbType.Float, 0)
                AddParameter(cmd, "@aliqscontoacq", ParameterDirection.Input, Double.Parse(_txtAliqScontoAcquisto.Text), SqlDbType.Float, 0)
                AddParameter(cmd, "@aliqmaggiorazioneacq", ParameterDirection.Input, Double.Parse(_txtAliqMaggAcquisto.Text), SqlDbType.Float, 0)

                AddParameter(cmd, "@scontoven", ParameterDirection.Input, Double.Parse(_txtScontoVendita.Text), SqlDbType.Float, 0)
                AddParameter(cmd, "@maggiorazioneven", ParameterDirection.Input, Double.Parse(_txtMaggVendita.Text), SqlDbType.Float, 0)
                AddParameter(cmd, "@aliqscontoven", ParameterDirection.Input, Double.Parse(_txtAliqScontoVendita.Text), SqlDbType.Float, 0)
                AddParameter(cmd, "@aliqmaggiorazioneven", ParameterDirection.Input, Double.Parse(_txtAliqMaggVendita.Text), SqlDbType.Float, 0)

                ' On insert the supplier name is taken from _artSingolo.Fornitore, whereas the
                ' update sends the text of _txtFornitore.
                AddParameter(cmd, "@denominazionefornitore", ParameterDirection.Input, _artSingolo.Fornitore, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@prezzoacq", ParameterDirection.Input, Double.Parse(_txtPrezzoAcquisto.Text), SqlDbType.Float, 0)
                AddParameter(cmd, "@prezzovendita", ParameterDirection.Input, Double.Parse(_txtPrezzoVendita.Text), SqlDbType.Float, 0)

                AddParameter(cmd, "@qta", ParameterDirection.Input, Double.Parse(_txtQtaInConfezione.Text), SqlDbType.Float, 0)
                If GetIsAlreadyPresent(cConn, trans, "", _txtCodiceABarre.Text, "", ModalityIsPresent.USEBARCODE, errCode) Then
                    RollBackTransaction(trans)
                    errCode = -2
                    MSG_ERR(ERROR_ON_INSERT_ARTICOLI_TAB_BARCODE_ESISTENTE, True)
                    Exit Sub
                Else
                    If errCode = 0 Then
                        AddParameter(cmd, "@codebarcode", ParameterDirection.Input, _txtCodiceABarre.Text, SqlDbType.NChar, 0)
                    Else
                        RollBackTransaction(trans)
                        errCode = -2
                        MSG_ERR(ERROR_GENERAL, True)
                        Exit Sub
                    End If
                End If

                AddParameter(cmd, "@confqta", ParameterDirection.Input, Double.Parse(_txtGiacenza.Text), SqlDbType.Float, 0)
                AddParameter(cmd, "@valorescmaggacq", ParameterDirection.Input, Double.Parse(_txtValScontoMaggAcquisto.Text), SqlDbType.Float, 0)
                AddParameter(cmd, "@valorescmaggven", ParameterDirection.Input, Double.Parse(_txtValScontoMaggVendita.Text), SqlDbType.Float, 0)
                AddParameter(cmd, "@isdefault", ParameterDirection.Input, _chkConfDefault.Checked, SqlDbType.Bit, 0)

                Dim objProgId As SqlParameter
                ' The output parameter is read only after ExecuteNonQuery, when SqlClient has
                ' filled its Value.
                objProgId = AddParameter(cmd, "@pProgId", ParameterDirection.Output, 0, SqlDbType.Int, 0)

                Dim rowsAffected As Integer = .ExecuteNonQuery
                ' With at least one row written, the output id is stored as a string in _codeTemp.
                ' Otherwise the error is shown and -1 is returned.
                If rowsAffected > 0 Then
                    _codeTemp = CStr(objProgId.Value)
                Else
                    MSG_ERR(ERRORINSERTONTABLE, True)
                    errCode = -1
                End If

            End With
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub

    Private Sub _bnElimina_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _bnElimina.Click
        Dim cmd As SqlCommand = Nothing
        ' Required fields are checked before the confirmation question, and no connection is
        ' opened if they fail.
        If CheckIsEmptyForDelete() Then Exit Sub

        If MSG_QUESTION(CANCEL_CONFIRM_REQUEST, True) Then
            Try
                If IsNothing(_conn) Then _conn = New SqlConnection
                _conn.ConnectionString = GestioneDB.getStringConnection(Applicativo.RETAIL)
                _conn.Open()

                cmd = _conn.CreateCommand

                With cmd
                    ' EDIT mode deletes from the permanent table, and ADD mode deletes from the
                    ' temporary one. Both use _codeConfezione as the key. No transaction is used,
                    ' so the delete commits as a single statement.
                    If _modConfezioni = ModalityConfezioni.EDIT Then
                        .CommandText = "SP_DELETE_CONFEZIONI"
                        .CommandType = CommandType.StoredProcedure
                        AddParameter(cmd, "@code", ParameterDirection.Input, _codeConfezione, SqlDbType.NChar, 16)
                    ElseIf _modConfezioni = ModalityConfezioni.ADD Then
                        .CommandText = "SP_DELETE_CONFEZIONITEMPORANEE"
                        .CommandType = CommandType.StoredProcedure
                        AddParameter(cmd, "@code", ParameterDirection.Input, _codeConfezione, SqlDbType.NChar, 16)
                    End If

                    ' Only a delete that affected at least one row updates the caller's list and
                    ' resets the form. With zero rows nothing changes and no message is shown.
                    Dim bExecute As Boolean = (.ExecuteNonQuery > 0)
                    If bExecute Then
                        CType(_chiamante, A030_ArticoliAnagrafica).DeleteRowOnListConfezioni(_codeConfezione)
                        _modConfezioni = ModalityConfezioni.ADD
                        _codeConfezione = ""
                        ' Unlike a save, a delete leaves the form open and reloaded in ADD mode
                        ' for the next package.
                        SOSTITUTO_EVENTO_LOAD()
                        _bnAnnulla.Text = _DG("00170546")
                        _bnInserisce.Text = _DG("00170547")
                        _codAzienda = AppParameters.Azienda
                    End If

                End With
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Finally
                CheckConnection(_conn)
            End Try
        End If
    End Sub

#End Region


End Class
