Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports ElriTor
Imports System.Windows.Forms


Partial Public Class A023_Operatori
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Controls"

#End Region

    ''' <summary>
    ''' inserimento operatore
    ''' </summary>
    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim _trans As SqlClient.SqlTransaction
        ' Nothing is saved unless both checks pass. CheckIsEmpty stops at the first empty field
        ' among name, user, comune and operator type, shows its message and moves focus there.
        ' CheckPassword empties both password boxes on a mismatch, so the user must retype them.
        If Not (CheckIsEmpty) Then
            If CheckPassword() Then
                Try
                    ' The connection is a form field that inserisci_aggiorna_agevolazioni also
                    ' uses for its commands. It is created on the first click and reused on later
                    ' ones.
                    If IsNothing(_conn) Then
                        _conn = New SqlClient.SqlConnection()
                    End If

                    ' SqlConnection accepts a new ConnectionString only while it is closed, so
                    ' this line needs the connection to be closed whenever a click starts.
                    _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
                    _conn.Open()

                    cmd = _conn.CreateCommand()

                    ' Every command in this click must be enlisted in this transaction, including
                    ' the ones in GetProgIdForCode and inserisci_aggiorna_agevolazioni. Commit is
                    ' reached only on the success paths below. ReadUncommitted lets reads here see
                    ' rows that other sessions have not yet committed.
                    _trans = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)

                    With cmd

                        ' The button caption selects the mode: 00440512 inserts and 00440538
                        ' updates. With any other caption neither branch runs and no stored
                        ' procedure is executed.
                        If _bnInserisce.Text = Libreria_Impostazioni._DG("00440512") Then

                            .Transaction = _trans
                            .CommandText = "SP_INSERT_OPERATORI"
                            .CommandType = Data.CommandType.StoredProcedure

                            ' Both key values are upper-cased application settings sent as
                            ' 3-character NChar.
                            AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                            AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

                            ' GetProgIdForCode runs its own procedure inside the same transaction.
                            ' It shows the number in the code box and stores it in _iCount, which
                            ' is reused for the counter procedure below. For example, a result of
                            ' 12 puts "12" in the box, sends "12" as @progid and later 12 as
                            ' @count.
                            _txtCodOperatore.Text = GetProgIdForCode(_conn, _trans)

                            ' As NChar 8, a code shorter than 8 characters is sent padded with
                            ' spaces.
                            AddParameter(cmd, "@progid", ParameterDirection.Input, _txtCodOperatore.Text, SqlDbType.NChar, 8)
                            AddParameter(cmd, "@cognome", ParameterDirection.Input, _txtCognome.Text, SqlDbType.VarChar, 0)
                            AddParameter(cmd, "@nome", ParameterDirection.Input, _txtNome.Text, SqlDbType.VarChar, 0)
                            AddParameter(cmd, "@denominazione", ParameterDirection.Input, _txtDenominazione.Text, SqlDbType.VarChar, 0)
                            AddParameter(cmd, "@via", ParameterDirection.Input, _txtVia.Text, SqlDbType.VarChar, 0)
                            AddParameter(cmd, "@comune", ParameterDirection.Input, _cmbComune.Text, SqlDbType.VarChar, 0)
                            AddParameter(cmd, "@telefono", ParameterDirection.Input, _txtTelefono.Text, SqlDbType.VarChar, 0)
                            AddParameter(cmd, "@fax", ParameterDirection.Input, _txtFax.Text, SqlDbType.VarChar, 0)
                            AddParameter(cmd, "@numerocellulare", ParameterDirection.Input, _txtCellulare.Text, SqlDbType.VarChar, 0)
                            AddParameter(cmd, "@indirizzoMail", ParameterDirection.Input, _txtMail.Text, SqlDbType.VarChar, 0)
                            AddParameter(cmd, "@indirizzoWeb", ParameterDirection.Input, _txtWeb.Text, SqlDbType.VarChar, 0)
                            AddParameter(cmd, "@partitaIva", ParameterDirection.Input, _txtIva.Text, SqlDbType.VarChar, 0)
                            ' The barcode is upper-cased only on insert. The update branch sends
                            ' the box text as typed.
                            AddParameter(cmd, "@barcode", ParameterDirection.Input, _txtBarcode.Text.ToUpper, SqlDbType.NChar, 13)
                            AddParameter(cmd, "@codiceFiscale", ParameterDirection.Input, _txtCodFiscale.Text, SqlDbType.VarChar, 0)
                            AddParameter(cmd, "@tipologiaOperatore", ParameterDirection.Input, _cmbTipologiaOperatore.Text, SqlDbType.VarChar, 0)
                            ' Company code is always sent as an empty string here.
                            AddParameter(cmd, "@codAzienda", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                            ' The timestamp comes from the client clock. SQL Server smalldatetime
                            ' keeps it only to the minute.
                            AddParameter(cmd, "@dataUltimoAggiornamento", ParameterDirection.Input, Date.Now, SqlDbType.SmallDateTime, 0)
                            AddParameter(cmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 0)

                            'credito agevolazioni
                            AddParameter(cmd, "@fc500e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt500E.Text), SqlDbType.Float, 0)
                            ' Each cash-float box goes through ConvertiOggettoinInteger before it
                            ' is sent as Float, the same as the @fc500e line above.
                            AddParameter(cmd, "@fc200e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt200E.Text), SqlDbType.Float, 0)
                            AddParameter(cmd, "@fc100e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt100E.Text), SqlDbType.Float, 0)
                            AddParameter(cmd, "@fc50e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt50E.Text), SqlDbType.Float, 0)
                            AddParameter(cmd, "@fc20e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt20E.Text), SqlDbType.Float, 0)
                            AddParameter(cmd, "@fc10e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt10E.Text), SqlDbType.Float, 0)
                            AddParameter(cmd, "@fc5e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt5E.Text), SqlDbType.Float, 0)
                            AddParameter(cmd, "@fc2e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt2E.Text), SqlDbType.Float, 0)
                            AddParameter(cmd, "@fc1e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt1E.Text), SqlDbType.Float, 0)
                            ' From here the coin parameters and the box names differ: _txt05E
                            ' feeds @fc50c, _txt02E feeds @fc20c, and so on down to _txt001E
                            ' feeding @fc1c.
                            AddParameter(cmd, "@fc50c", ParameterDirection.Input, ConvertiOggettoinInteger(_txt05E.Text), SqlDbType.Float, 0)
                            AddParameter(cmd, "@fc20c", ParameterDirection.Input, ConvertiOggettoinInteger(_txt02E.Text), SqlDbType.Float, 0)
                            AddParameter(cmd, "@fc10c", ParameterDirection.Input, ConvertiOggettoinInteger(_txt01E.Text), SqlDbType.Float, 0)
                            AddParameter(cmd, "@fc5c", ParameterDirection.Input, ConvertiOggettoinInteger(_txt005E.Text), SqlDbType.Float, 0)
                            AddParameter(cmd, "@fc2c", ParameterDirection.Input, ConvertiOggettoinInteger(_txt002E.Text), SqlDbType.Float, 0)
                            AddParameter(cmd, "@fc1c", ParameterDirection.Input, ConvertiOggettoinInteger(_txt001E.Text), SqlDbType.Float, 0)

                            'dati accesso operatore
                            AddParameter(cmd, "@utente", ParameterDirection.Input, _txtUtente.Text, SqlDbType.VarChar, 0)
                            ' The password is sent as typed. It is the same text that
                            ' CheckPassword matched against the confirmation box.
                            AddParameter(cmd, "@password", ParameterDirection.Input, _txtPwd.Text, SqlDbType.VarChar, 0)
                            ' Both password dates are sent even when the no-expiry box is checked.
                            ' The flag on the next line is a separate parameter.
                            AddParameter(cmd, "@dataInizioPassword", ParameterDirection.Input, _dtpInizioPwd.Value, SqlDbType.DateTime, 0)
                            AddParameter(cmd, "@dataFinePassword", ParameterDirection.Input, _dtpFinePwd.Value, SqlDbType.DateTime, 0)
                            AddParameter(cmd, "@noScadenzaPassword", ParameterDirection.Input, _chkPwdNoScad.Checked, SqlDbType.Bit, 0)

                            'impronte biometriche
                            AddParameter(cmd, "@codeforlettore", ParameterDirection.Input, _txtImpronteBiometriche.Text, SqlDbType.NChar, 0)

                            ' The procedure returns the new operator code in this output
                            ' parameter. Its Value can be read only after ExecuteNonQuery, and it
                            ' is then passed to inserisci_aggiorna_agevolazioni.
                            AddParameter(cmd, "@codeOperatore", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                            'eseguiamo la stored procedure
                            If .ExecuteNonQuery > 0 Then
                                'inserisco o aggiorno le agevolazioni
                                Call inserisci_aggiorna_agevolazioni(cmd.Parameters("@codeOperatore").Value.ToString(), _trans)

                                'clean
                                .Parameters.Clear()
                                ' Parameters are cleared first and the same command is reused.
                                ' Otherwise every operator parameter would also be sent to the
                                ' counter procedure.
                                .CommandText = "SP_INSERT_CONTATOREOPERATORI"

                                ' The number stored by GetProgIdForCode is passed as a string to
                                ' an Int parameter.
                                AddParameter(cmd, "@count", ParameterDirection.Input, _iCount.ToString, SqlDbType.Int, 0)
                                .ExecuteNonQuery()
                                ' Clear erases the inputs and focuses the code box. Ripulisci and
                                ' the list clear reset the rest before the commit.
                                Clear(_txtCodOperatore, True)
                                Me.Ripulisci(Me)
                                _lstCompensi.Items.Clear()
                                ' The commit makes the operator row, its compensation rows and the
                                ' counter update permanent together.
                                _trans.Commit()
                            Else
                                ' If the insert reports no affected rows, only a message is shown
                                ' and no commit is made.
                                MSG_ERR(ERROR_GENERAL, True)
                            End If

                        ElseIf _bnInserisce.Text = Libreria_Impostazioni._DG("00440538") Then

                            ' The update branch uses the same transaction and the shared command.
                            ' The operator is identified by the code already in the code box.
                            .Transaction = _trans
                            .CommandText = "SP_UPDATE_OPERATORI"
                            .CommandType = Data.CommandType.StoredProcedure

                            ' Unlike insert, no progressive number is fetched and no counter
                            ' procedure runs here.
                            AddParameter(cmd, "@codeOperatore", ParameterDirection.Input, _txtCodOperatore.Text, SqlDbType.VarChar, 0)
                            AddParameter(cmd, "@cognome", ParameterDirection.Input, _txtCognome.Text, SqlDbType.VarChar, 0)
                            AddParameter(cmd, "@nome", ParameterDirection.Input, _txtNome.Text, SqlDbType.VarChar, 0)
                            AddParameter(cmd, "@denominazione", ParameterDirection.Input, _txtDenominazione.Text, SqlDbType.VarChar, 0)
                            AddParameter(cmd, "@via", ParameterDirection.Input, _txtVia.Text, SqlDbType.VarChar, 0)
                            AddParameter(cmd, "@comune", ParameterDirection.Input, _cmbComune.Text, SqlDbType.VarChar, 0)
                            AddParameter(cmd, "@telefono", ParameterDirection.Input, _txtTelefono.Text, SqlDbType.VarChar, 0)
                            AddParameter(cmd, "@fax", ParameterDirection.Input, _txtFax.Text, SqlDbType.VarChar, 0)
                            AddParameter(cmd, "@numerocellulare", ParameterDirection.Input, _txtCellulare.Text, SqlDbType.VarChar, 0)
                            AddParameter(cmd, "@indirizzoMail", ParameterDirection.Input, _txtMail.Text, SqlDbType.VarChar, 0)
                            AddParameter(cmd, "@indirizzoWeb", ParameterDirection.Input, _txtWeb.Text, SqlDbType.VarChar, 0)
                            AddParameter(cmd, "@partitaIva", ParameterDirection.Input, _txtIva.Text, SqlDbType.VarChar, 0)
                            ' The barcode is sent as typed, not upper-cased.
                            AddParameter(cmd, "@barcode", ParameterDirection.Input, _txtBarcode.Text, SqlDbType.NChar, 13)
                            AddParameter(cmd, "@codiceFiscale", ParameterDirection.Input, _txtCodFiscale.Text, SqlDbType.VarChar, 0)
                            AddParameter(cmd, "@tipologiaOperatore", ParameterDirection.Input, _cmbTipologiaOperatore.Text, SqlDbType.VarChar, 0)
                            AddParameter(cmd, "@codAzienda", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                            AddParameter(cmd, "@dataUltimoAggiornamento", ParameterDirection.Input, Date.Now, SqlDbType.SmallDateTime, 0)
                            AddParameter(cmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 0)

                            'credito agevolazioni
                            AddParameter(cmd, "@fc500e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt500E.Text), SqlDbType.Float, 0)
                            AddParameter(cmd, "@fc200e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt200E.Text), SqlDbType.Float, 0)
                            AddParameter(cmd, "@fc100e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt100E.Text), SqlDbType.Float, 0)
                            AddParameter(cmd, "@fc50e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt50E.Text), SqlDbType.Float, 0)
                            AddParameter(cmd, "@fc20e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt20E.Text), SqlDbType.Float, 0)
                            AddParameter(cmd, "@fc10e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt10E.Text), SqlDbType.Float, 0)
                            AddParameter(cmd, "@fc5e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt5E.Text), SqlDbType.Float, 0)
                            AddParameter(cmd, "@fc2e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt2E.Text), SqlDbType.Float, 0)
                            AddParameter(cmd, "@fc1e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt1E.Text), SqlDbType.Float, 0)
                            AddParameter(cmd, "@fc50c", ParameterDirection.Input, ConvertiOggettoinInteger(_txt05E.Text), SqlDbType.Float, 0)
                            AddParameter(cmd, "@fc20c", ParameterDirection.Input, ConvertiOggettoinInteger(_txt02E.Text), SqlDbType.Float, 0)
                            AddParameter(cmd, "@fc10c", ParameterDirection.Input, ConvertiOggettoinInteger(_txt01E.Text), SqlDbType.Float, 0)
                            AddParameter(cmd, "@fc5c", ParameterDirection.Input, ConvertiOggettoinInteger(_txt005E.Text), SqlDbType.Float, 0)
                            AddParameter(cmd, "@fc2c", ParameterDirection.Input, ConvertiOggettoinInteger(_txt002E.Text), SqlDbType.Float, 0)
                            AddParameter(cmd, "@fc1c", ParameterDirection.Input, ConvertiOggettoinInteger(_txt001E.Text), SqlDbType.Float, 0)

                            'dati accesso operatore
                            AddParameter(cmd, "@utente", ParameterDirection.Input, _txtUtente.Text, SqlDbType.VarChar, 0)
                            AddParameter(cmd, "@password", ParameterDirection.Input, _txtPwd.Text, SqlDbType.VarChar, 0)
                            AddParameter(cmd, "@dataInizioPassword", ParameterDirection.Input, _dtpInizioPwd.Value, SqlDbType.DateTime, 0)
                            AddParameter(cmd, "@dataFinePassword", ParameterDirection.Input, _dtpFinePwd.Value, SqlDbType.DateTime, 0)
                            AddParameter(cmd, "@noScadenzaPassword", ParameterDirection.Input, _chkPwdNoScad.Checked, SqlDbType.Bit, 0)

                            'impronte biometriche
                            AddParameter(cmd, "@codeforlettore", ParameterDirection.Input, _txtImpronteBiometriche.Text, SqlDbType.NChar, 0)

                            'eseguiamo la stored procedure
                            If .ExecuteNonQuery > 0 Then
                                'inserisco o aggiorno le agevolazioni
                                Call inserisci_aggiorna_agevolazioni(_txtCodOperatore.Text, _trans)
                                ' After a successful update the form is cleared in the same order
                                ' as on insert, then committed.
                                Clear(_txtCodOperatore, True)
                                Me.Ripulisci(Me)
                                _lstCompensi.Items.Clear()
                                _trans.Commit()
                                ' Captions 00440513/00440514 replace the update caption 00440538,
                                ' so the next click no longer runs the update branch.
                                _bnInserisce.Text = Libreria_Impostazioni._DG("00440513")
                                _bnAnnulla.Text = Libreria_Impostazioni._DG("00440514")
                            Else
                                ' No affected rows means no commit and the form keeps its data.
                                MSG_ERR(ERROR_GENERAL, True)
                            End If

                        End If
                    End With

                Catch ex As Exception
                    ' This catches failures from every step, including the exception rethrown by
                    ' inserisci_aggiorna_agevolazioni, so no Commit is reached.
                    MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
                Finally
                    ' CheckConnection gets the shared connection on every outcome, success or
                    ' failure.
                    CheckConnection(_conn)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces all compensation rows for one operator: it deletes the existing rows, then inserts
    ''' one row per list item. It creates commands on the form's _conn, so _conn must be open and
    ''' trans must belong to it.
    ''' </summary>
    Private Sub inserisci_aggiorna_agevolazioni(ByVal operatore As String, ByVal trans As SqlClient.SqlTransaction)
        Dim cmd As SqlClient.SqlCommand = Nothing
        Try
            cmd = _conn.CreateCommand()
            With cmd
                .Transaction = trans
                ' CommandType is set once. Only CommandText and the parameters change between
                ' calls.
                .CommandType = CommandType.StoredProcedure

                .Parameters.Clear()
                .CommandText = "SP_DELETE_OPERATORI_ARTICOLI_CATEGORIE"
                AddParameter(cmd, "@codeOperatore", ParameterDirection.Input, operatore, SqlDbType.NChar, 16)
                ' The delete runs even when the list is empty, so saving an empty list removes
                ' every stored compensation row for the operator.
                cmd.ExecuteNonQuery()

                ' The index k is passed to the per-item helpers that read the list entry.
                For k As Integer = 0 To _lstCompensi.Items.Count - 1
                    ' The shared command keeps its parameters, so they are cleared and key, keyaz
                    ' and operator code are added again for each item.
                    .Parameters.Clear()
                    AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                    AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                    AddParameter(cmd, "@codeOperatore", ParameterDirection.Input, operatore, SqlDbType.NChar, 16)
                    ' The procedure is chosen per item, but both receive the same parameter names.
                    If EUnArticolo(k) Then
                        .CommandText = "SP_INSERT_OPERATORI_ARTICOLI"
                    Else
                        .CommandText = "SP_INSERT_OPERATORI_CATEGORIE"
                    End If
                    AddParameter(cmd, "@descrizione", ParameterDirection.Input, ritornaDescrizione(k), SqlDbType.VarChar, 100)
                    ' Exactly one of the two values is set and the other is 0. When
                    ' EInPercentuale(k) is True, the SPCV result goes to @ALIQBONUS and @BONUS is
                    ' 0; otherwise it goes to @BONUS.
                    If EInPercentuale(k) Then
                        AddParameter(cmd, "@ALIQBONUS", ParameterDirection.Input, GestioneStringhe.SPCV(ritornaAgevolazione(k)), SqlDbType.Float, 0)
                        AddParameter(cmd, "@BONUS", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                    Else
                        AddParameter(cmd, "@ALIQBONUS", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                        AddParameter(cmd, "@BONUS", ParameterDirection.Input, GestioneStringhe.SPCV(ritornaAgevolazione(k)), SqlDbType.Float, 0)
                    End If

                    cmd.ExecuteNonQuery()
                Next
            End With
        Catch ex As Exception
            ' The error is rethrown so the caller's Catch reports it and skips its Commit.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' eliminazione operatore
    ''' </summary>
    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Dim cmd As SqlClient.SqlCommand = Nothing

        ' A delete requires a user name. CheckIsEmptyForDelete returns True with a message and
        ' focus on the name box when the user box is empty.
        If Not (CheckIsEmptyForDelete()) Then
            ' The confirmation text is a fixed literal, not a translated key. Answering no ends
            ' the click before any connection is opened.
            If Not (MSG_QUESTION("Eliminare l'operatore?", True)) Then Exit Sub

            Try
                If IsNothing(_conn) Then
                    _conn = New SqlClient.SqlConnection()
                End If

                ' The same shared connection is reused, so the closed-state requirement for
                ' setting ConnectionString applies here too.
                _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
                _conn.Open()

                cmd = _conn.CreateCommand()

                ' No transaction is used, so the delete runs and commits on its own.
                With cmd
                    .CommandText = "SP_DELETE_OPERATORI"
                    .CommandType = Data.CommandType.StoredProcedure

                    ' The code to delete comes from _artOperatore.codice, not from the code text
                    ' box.
                    AddParameter(cmd, "@code", ParameterDirection.Input, _artOperatore.codice, SqlDbType.NChar, 16)

                    ' The number of affected rows is not checked, so a missing operator still
                    ' reaches the reset below.
                    .ExecuteNonQuery()

                End With

                ' Captions 00440515/00440516 are set after the delete, which takes the form out of
                ' update mode.
                _bnInserisce.Text = Libreria_Impostazioni._DG("00440515")
                _bnAnnulla.Text = Libreria_Impostazioni._DG("00440516")

                ' The inputs and the compensation list are reset only after ExecuteNonQuery
                ' returns without an exception.
                Clear(_txtCodOperatore, True)
                Me.Ripulisci(Me)
                'eliminiamo dalla lista le agevolazioni
                _lstCompensi.Items.Clear()
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Finally
                ' The shared connection is handed to CheckConnection whether the delete succeeded
                ' or failed.
                CheckConnection(_conn)
            End Try
        End If
    End Sub

    Private Sub btnRicerca_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _bnRicerca.Click
        Try

            ' The search form gets this form as caller, no MDI parent, zero offsets and the
            ' operator query mode.
            Dim _obj As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "OPERATORI", Values.ValueCallerToReturned.Operatori, Values.ModalityQuery.GestioneOperatori, "", Values.Applicativo.Retail)
            ' ShowDialog blocks until the search form closes, so any result it returns is already
            ' in place when Dispose runs.
            _obj.ShowDialog(Me)
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            _obj.Dispose()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

End Class
