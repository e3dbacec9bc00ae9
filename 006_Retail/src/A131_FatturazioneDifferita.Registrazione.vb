' Registers a deferred billing document for the selected customer: an invoice built from the
' customer's DDT in the chosen date range, or a sales-certificate document, depending on which
' radio button is checked. The Registra click handler drives the flow. It reserves the next
' document number on a separate connection. Inside one transaction on the form's shared connection
' it computes totals and prints a report, asks for confirmation, then inserts the header, updates
' a counter and marks the source rows, committing only while the error code stays 0. Form fields
' carry state between steps: _newFatt holds the reserved number and date, _iCount the value
' written to the counter, _codFattura the code returned by the insert, and _reportPathSave the
' report file deleted when a run is abandoned.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.IO
Imports System.String
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports ElriTor
Imports ElriTor.Values

Partial Public Class A131_FatturazioneDifferita
    Inherits System.Windows.Forms.Form


#Region "Private Values"

#End Region

#Region "Public Proc & Function"

    Private Sub EscludiDdt(ByVal cmd As SqlClient.SqlCommand)
        With cmd
            ' If neither radio button is checked, CommandText keeps whatever value the command
            ' already had.
            If _rbFatture.Checked Then
                .CommandText = "SP_UPDATE_DDT_EMESSI"
            ElseIf _rbAttestati.Checked Then
                .CommandText = "SP_UPDATE_ATTESTATIVENDITA"
            End If

            .CommandType = CommandType.StoredProcedure

            OLD_FUNCTION.AddParameter(cmd, "@codazienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)
            OLD_FUNCTION.AddParameter(cmd, "@codDdt", ParameterDirection.Input, _codDdt, SqlDbType.NChar, 16)
            OLD_FUNCTION.AddParameter(cmd, "@codOpertore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
            OLD_FUNCTION.AddParameter(cmd, "@codFattura", ParameterDirection.Input, "", SqlDbType.NChar, 16)
            OLD_FUNCTION.AddParameter(cmd, "@escluso", ParameterDirection.Input, True, SqlDbType.Bit, 1)
            OLD_FUNCTION.AddParameter(cmd, "@fatturato", ParameterDirection.Input, False, SqlDbType.Bit, 1)
            OLD_FUNCTION.AddParameter(cmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 1)
            .ExecuteNonQuery()
        End With
    End Sub

    Private Sub IncludiDdt(ByVal cmd As SqlClient.SqlCommand)
        With cmd
            If _rbFatture.Checked Then
                .CommandText = "SP_UPDATE_DDT_EMESSI"
            ElseIf _rbAttestati.Checked Then
                .CommandText = "SP_UPDATE_ATTESTATIVENDITA"
            End If
            .CommandType = CommandType.StoredProcedure

            OLD_FUNCTION.AddParameter(cmd, "@codazienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)
            OLD_FUNCTION.AddParameter(cmd, "@codDdt", ParameterDirection.Input, _codDdt, SqlDbType.NChar, 16)
            OLD_FUNCTION.AddParameter(cmd, "@codOpertore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
            OLD_FUNCTION.AddParameter(cmd, "@codFattura", ParameterDirection.Input, "", SqlDbType.NChar, 16)
            OLD_FUNCTION.AddParameter(cmd, "@escluso", ParameterDirection.Input, False, SqlDbType.Bit, 1)
            OLD_FUNCTION.AddParameter(cmd, "@fatturato", ParameterDirection.Input, False, SqlDbType.Bit, 1)
            OLD_FUNCTION.AddParameter(cmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 1)
            .ExecuteNonQuery()
        End With
    End Sub

    ''' <summary>
    ''' Recomputes totals on a private connection and transaction, then shows GetTotDaPagare's
    ''' result in the total box. It commits only when errCode is still 0. The local _conn shadows
    ''' the form's field, so this method never touches the connection the Registra handler uses.
    ''' errCode must come in as 0, because only failures write it.
    ''' </summary>
    Private Sub MakeTotal(ByRef errCode As Int16)
        Dim _myTrans As SqlClient.SqlTransaction
        Dim _myCmd As SqlClient.SqlCommand = Nothing
        Dim _conn As SqlClient.SqlConnection = Nothing

        Try

            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If


            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            _conn.Open()
            ' ReadUncommitted lets reads inside this transaction see rows that other sessions have
            ' not yet committed.
            _myTrans = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)

            _myCmd = _conn.CreateCommand

            FindTotalsForReports(_myCmd, _myTrans, errCode)

            ' Runs even when FindTotalsForReports has already set errCode, so the box can be
            ' filled just before the rollback below.
            _txtTotaleFattura.Text = GetTotDaPagare(errCode)

            Select Case errCode
                Case 0
                    _myTrans.Commit()
                Case Else
                    'Errore.
                    _myTrans.Rollback()
                    MSG_ERR(ERROR_CONTISCONTRINO_ON_DOCUMENTISTICAFORM, True)
                    Exit Sub
            End Select

        Catch ex As Exception
            ' errCode -1 is how the caller learns of the failure, since the exception is not
            ' rethrown.
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
            Cursor.Current = Cursors.Default
        Finally
            CheckConnection(_conn)
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Registers the document for the customer in _Cliente; with an empty customer code the handler
    ''' only opens and closes the connection. All steps share _errCode, which starts at 0 and is
    ''' only ever set to -1 by the helpers in this file. The check after each call therefore also
    ''' catches a failure left by an earlier step.
    ''' </summary>
    Private Sub _bnRegistra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRegistra.Click

        Dim _myCmd As SqlClient.SqlCommand = Nothing
        Dim _myTrans As SqlClient.SqlTransaction
        Dim _totalsReportOk As Integer
        Dim _errCode As Int16

        Cursor.Current = Cursors.WaitCursor

        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If

            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            _conn.Open()

            ' In VB, comparing a String with Nothing treats Nothing as the empty string, so both
            ' tests reject an empty code.
            If _Cliente.codice <> Nothing AndAlso Not _Cliente.codice.Equals("") Then

                If _rbFatture.Checked Then

                    ' All writes of this branch happen inside this transaction, which is committed
                    ' only at the end; ReadUncommitted also lets its reads see other sessions'
                    ' uncommitted rows.
                    _myTrans = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)

                    _myCmd = _conn.CreateCommand
                    ' A timeout of zero removes the limit, so long procedures run to completion
                    ' instead of failing after the default 30 seconds.
                    _myCmd.CommandTimeout = 0


                    ' The number is obtained on a separate connection, outside _myTrans, so none
                    ' of the rollbacks below undo that procedure call.
                    _newFatt = GetAnaFatturaNew(_errCode)
                    Select Case _errCode
                        Case 0
                            'ok, non faccio nulla.
                        Case Else
                            'errore.
                            MSG_ERR(ERROR_CONTISCONTRINO_ON_DOCUMENTISTICAFORM, True)
                            Exit Sub
                    End Select

                    ' faccio il conteggio in modo tale da capire se ho un iva o piu iva sui documenti
                    _totalsReportOk = FindTotalsForReports(_myCmd, _myTrans, _errCode)

                    ' A return of 3 means the selected documents mix 21% and 22% VAT. The run is
                    ' rolled back so the user can register each rate separately.
                    If _totalsReportOk = 3 Then
                        _myTrans.Rollback()
                        MSG_INFO("Sono presenti sia documenti con iva 21% che con iva 22%. Chiudere separatamente.", True)
                        Exit Sub
                    End If

                    Select Case _errCode
                        Case 0
                            'ok, non faccio nulla.
                        Case Else
                            'errore.
                            _myTrans.Rollback()
                            MSG_ERR(ERROR_CONTISCONTRINO_ON_DOCUMENTISTICAFORM, True)
                            Exit Sub
                    End Select

                    ' Cleared before printing so the File.Delete calls below act only on a file
                    ' recorded during this run.
                    _reportPathSave = ""

                    ' The totals result is passed on to StampaReport unchanged.
                    StampaReport(_totalsReportOk)

                    ' Until this point all writes are still inside the open transaction. Declining
                    ' rolls them back and removes the printed file.
                    If Not MSG_QUESTION(_DG("00270512"), True) Then
                        _myTrans.Rollback()
                        File.Delete(_reportPathSave)
                        Exit Sub
                    End If

                    ' Order matters: InsertFattura fills _codFattura, and InsertDdtInFattura then
                    ' writes that code onto the DDT rows.
                    InsertFattura(_myCmd, _myTrans, _errCode)
                    Select Case _errCode
                        Case 0
                            'ok, non faccio nulla.
                        Case Else
                            'errore.
                            _myTrans.Rollback()
                            File.Delete(_reportPathSave)
                            MSG_ERR(ERROR_GENERAL, True)
                            Exit Sub
                    End Select

                    InsertDdtInFattura(_myCmd, _myTrans, _errCode)
                    Select Case _errCode
                        Case 0
                            'ok, non faccio nulla.
                        Case Else
                            'errore.
                            _myTrans.Rollback()
                            File.Delete(_reportPathSave)
                            MSG_ERR(ERROR_GENERAL, True)
                            Exit Sub
                    End Select

                    ' Committed only after the header insert, the counter and the DDT update have
                    ' all succeeded.
                    _myTrans.Commit()

                    ' After commit the grid is emptied and _Cliente cleared, so a new customer has
                    ' to be chosen before the next registration.
                    Clear(_bnRicProdotto, True)
                    _gridDdt.DataSource = Nothing
                    _bnAnnulla.Text = _DG("00270513")
                    _Cliente = Nothing

                ElseIf _rbAttestati.Checked Then

                    ' Same sequence for sales certificates, except that the totals result is
                    ' ignored and StampaReport receives 0.
                    _myTrans = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)

                    _myCmd = _conn.CreateCommand
                    _myCmd.CommandTimeout = 0

                    _newFatt = GetAnaAttestatiEmessiNew(_errCode)
                    Select Case _errCode
                        Case 0
                            'ok, non faccio nulla.
                        Case Else
                            'errore.
                            MSG_ERR(ERROR_CONTISCONTRINO_ON_DOCUMENTISTICAFORM, True)
                            Exit Sub
                    End Select

                    FindTotalsForReports(_myCmd, _myTrans, _errCode)
                    Select Case _errCode
                        Case 0
                            'ok, non faccio nulla.
                        Case Else
                            'errore.
                            _myTrans.Rollback()
                            MSG_ERR(ERROR_CONTISCONTRINO_ON_DOCUMENTISTICAFORM, True)
                            Exit Sub
                    End Select

                    _reportPathSave = ""

                    StampaReport(0)

                    If Not MSG_QUESTION(_DG("00270514"), True) Then
                        _myTrans.Rollback()
                        File.Delete(_reportPathSave)
                        Exit Sub
                    End If

                    ' InsertAttestatoEmesso stores the returned code in _codFattura, the same
                    ' field the invoice branch uses.
                    InsertAttestatoEmesso(_myCmd, _myTrans, _errCode)
                    Select Case _errCode
                        Case 0
                            'ok, non faccio nulla.
                        Case Else
                            'errore.
                            _myTrans.Rollback()
                            File.Delete(_reportPathSave)
                            MSG_ERR(ERROR_GENERAL, True)
                            Exit Sub
                    End Select

                    ' Runs on the same command and transaction after the header insert and its
                    ' counter update.
                    UpdateAttestatiVendite(_myCmd, _myTrans, _errCode)

                    Select Case _errCode
                        Case 0
                            'ok, non faccio nulla.
                        Case Else
                            'errore.
                            _myTrans.Rollback()
                            File.Delete(_reportPathSave)
                            MSG_ERR(ERROR_GENERAL, True)
                            Exit Sub
                    End Select

                    _myTrans.Commit()

                    Clear(_bnRicProdotto, True)
                    _gridDdt.DataSource = Nothing
                    _bnAnnulla.Text = _DG("00270515")
                    _Cliente = Nothing


                End If

            End If

        Catch ex As Exception
            ' TraceErr's return value is the text shown to the user.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Cursor.Current = Cursors.Default
        Finally
            ' Finally runs on every path, including each early Exit Sub, so CheckConnection always
            ' sees the shared connection opened above.
            CheckConnection(_conn)
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Builds a new invoice header whose number comes from SP_SELECT_NEXT_ID_FOR_FATTURE_EMESSE and
    ''' whose date is the current time. On failure errCode becomes -1 and the returned object keeps
    ''' its default Numero and Data, so the caller must check errCode before using it.
    ''' </summary>
    Private Function GetAnaFatturaNew(ByRef errCode As Int16) As AnaDocumento
        Dim pConn As SqlClient.SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim _ana As New AnaDocumento

        Try
            If IsNothing(pConn) Then
                pConn = New SqlClient.SqlConnection
            End If

            pConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            pConn.Open()

            cmd = pConn.CreateCommand

            Dim output_nextId As SqlClient.SqlParameter = Nothing

            With cmd
                .CommandText = "SP_SELECT_NEXT_ID_FOR_FATTURE_EMESSE"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(cmd, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 16)
                output_nextId = OLD_FUNCTION.AddParameter(cmd, "@nextId", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With

            ' InsertFattura later passes Numero to Integer.Parse, so the value stored here must
            ' convert to a whole number.
            _ana.Numero = output_nextId.Value

            _ana.Data = DateTime.Now

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        Finally
            ' The connection is only for reserving the number and is checked in Finally on both
            ' success and failure.
            CheckConnection(pConn)
        End Try

        Return _ana

    End Function

    Private Sub InsertFattura(ByVal pCmd As SqlClient.SqlCommand, ByVal trans As SqlTransaction, ByRef errCode As Int16)
        Try
            With pCmd
                .Parameters.Clear()

                '' 1' settare la transazione con il parametro "trans" passatomi in ingresso.
                .Transaction = trans

                .CommandText = "SP_INSERT_FATTURE_EMESSE"
                .CommandType = CommandType.StoredProcedure

                OLD_FUNCTION.AddParameter(pCmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                OLD_FUNCTION.AddParameter(pCmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                ' Uses the form's _conn, which must be the open connection that owns trans,
                ' because a command enlisted in a transaction must run on that transaction's
                ' connection.
                OLD_FUNCTION.AddParameter(pCmd, "@progid", ParameterDirection.Input, GetProgIdForCode(_conn, trans), SqlDbType.Int, 0)

                OLD_FUNCTION.AddParameter(pCmd, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(pCmd, "@codVettore", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(pCmd, "@iban", ParameterDirection.Input, _Cliente.iban, SqlDbType.VarChar, 50)
                ' Integer.Parse throws if Numero is not numeric; the Catch below turns that into
                ' errCode -1.
                OLD_FUNCTION.AddParameter(pCmd, "@numero", ParameterDirection.Input, Integer.Parse(_newFatt.Numero), SqlDbType.Int, 0)
                OLD_FUNCTION.AddParameter(pCmd, "@data", ParameterDirection.Input, _newFatt.Data, SqlDbType.DateTime, 0)
                OLD_FUNCTION.AddParameter(pCmd, "@codOperatore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(pCmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 1)

                ' The output parameter is kept in a local so its value can still be read after
                ' IncrementaContatoreFatture clears pCmd.Parameters and reuses pCmd.
                Dim outputCode As SqlClient.SqlParameter = OLD_FUNCTION.AddParameter(pCmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                ' Zero affected rows counts as a failed insert. The counter update comes before
                ' _codFattura is read, so an exception there skips the assignment and lands in the
                ' Catch with errCode -1.
                If .ExecuteNonQuery() > 0 Then
                    IncrementaContatoreFatture(pCmd)
                    _codFattura = outputCode.Value
                Else
                    errCode = -1
                    MSG_ERR(ERRORINSERTONTABLE, True)
                End If

            End With

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Writes _iCount through SP_INSERT_CONTATOREFATTURE_EMESSE on the same command. It relies on
    ''' the StoredProcedure command type and the Transaction that InsertFattura already set on pCmd.
    ''' Errors are logged and rethrown, so InsertFattura's Catch sets errCode.
    ''' </summary>
    Private Sub IncrementaContatoreFatture(ByVal pCmd As SqlClient.SqlCommand)

        Try

            With pCmd
                .Parameters.Clear()

                .CommandText = "SP_INSERT_CONTATOREFATTURE_EMESSE"

                OLD_FUNCTION.AddParameter(pCmd, "@count", ParameterDirection.Input, _iCount, SqlDbType.Int, 0)
                .ExecuteNonQuery()

            End With

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Throw ex
        End Try

    End Sub

    Private Sub InsertDdtInFattura(ByVal pCmd As SqlClient.SqlCommand, ByVal trans As SqlTransaction, ByRef errCode As Int16)
        Try
            With pCmd
                .Parameters.Clear()

                '' 1' settare la transazione con il parametro "trans" passatomi in ingresso.
                .Transaction = trans

                .CommandText = "SP_UPDATE_DDT_EMESSI_FROM_CODFATTURA"
                .CommandType = CommandType.StoredProcedure

                OLD_FUNCTION.AddParameter(pCmd, "@codazienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)
                OLD_FUNCTION.AddParameter(pCmd, "@codOpertore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(pCmd, "@dataInizioRicerca", ParameterDirection.Input, _dtpDalladata.Value, SqlDbType.SmallDateTime, 0)
                OLD_FUNCTION.AddParameter(pCmd, "@dataFineRicerca", ParameterDirection.Input, _dtpAlladata.Value, SqlDbType.SmallDateTime, 0)
                OLD_FUNCTION.AddParameter(pCmd, "@escluso", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                OLD_FUNCTION.AddParameter(pCmd, "@fatturato", ParameterDirection.Input, True, SqlDbType.Bit, 1)
                OLD_FUNCTION.AddParameter(pCmd, "@codFattura", ParameterDirection.Input, _codFattura, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(pCmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                OLD_FUNCTION.AddParameter(pCmd, "@codcliente", ParameterDirection.Input, _Cliente.codice, SqlDbType.NChar, 16)


                If .ExecuteNonQuery() = 0 Then
                    errCode = -1
                    MSG_ERR(ERRORUPDATEONTABLE & " DDT_EMESSI", True)
                End If

            End With

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Reads the next progressive id through a second command on pConn enlisted in trans, so it
    ''' sees writes already made inside that transaction. It stores the value in _iCount for the
    ''' later counter update and returns it as text. Exceptions are logged and rethrown to the
    ''' insert that called it.
    ''' </summary>
    Private Function GetProgIdForCode(ByVal pConn As SqlClient.SqlConnection, ByVal trans As SqlTransaction) As String
        Dim myCmd As SqlClient.SqlCommand = pConn.CreateCommand

        Dim prog As New SqlClient.SqlParameter
        Try
            With myCmd
                .Transaction = trans
                .CommandText = "SP_SELECT_PROGID_FATTURE_EMESSE"
                .CommandType = CommandType.StoredProcedure
                prog = OLD_FUNCTION.AddParameter(myCmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)

                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Throw ex
        End Try

        ' Reached only when the procedure ran without an exception; _iCount is set before the
        ' value is converted to a string.
        _iCount = prog.Value

        Return prog.Value.ToString

    End Function

    ''' <summary>
    ''' Certificate counterpart of GetAnaFatturaNew, taking the number from
    ''' SP_SELECT_NEXT_ID_FOR_ATTESTATIVENDITA_EMESSI. On failure it likewise sets errCode to -1 and
    ''' returns a header with default values.
    ''' </summary>
    Private Function GetAnaAttestatiEmessiNew(ByRef errCode As Int16) As AnaDocumento
        Dim pConn As SqlClient.SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim _ana As New AnaDocumento

        Try
            If IsNothing(pConn) Then
                pConn = New SqlClient.SqlConnection
            End If

            pConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            pConn.Open()

            cmd = pConn.CreateCommand

            Dim output_nextId As SqlClient.SqlParameter = Nothing

            With cmd
                .CommandText = "SP_SELECT_NEXT_ID_FOR_ATTESTATIVENDITA_EMESSI"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(cmd, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 16)
                output_nextId = OLD_FUNCTION.AddParameter(cmd, "@nextId", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With

            _ana.Numero = output_nextId.Value

            _ana.Data = DateTime.Now

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        Finally
            CheckConnection(pConn)
        End Try

        Return _ana

    End Function

    Private Sub InsertAttestatoEmesso(ByVal pCmd As SqlClient.SqlCommand, ByVal trans As SqlTransaction, ByRef errCode As Int16)
        Try
            With pCmd
                .Parameters.Clear()

                '' 1' settare la transazione con il parametro "trans" passatomi in ingresso.
                .Transaction = trans

                .CommandText = "SP_INSERT_ATTESTATIVENDITA_EMESSI"
                .CommandType = CommandType.StoredProcedure

                OLD_FUNCTION.AddParameter(pCmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                OLD_FUNCTION.AddParameter(pCmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                OLD_FUNCTION.AddParameter(pCmd, "@progid", ParameterDirection.Input, GetProgIdForCodeAttestatiEmessi(_conn, trans), SqlDbType.Int, 0)

                OLD_FUNCTION.AddParameter(pCmd, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(pCmd, "@codVettore", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(pCmd, "@iban", ParameterDirection.Input, _Cliente.iban, SqlDbType.VarChar, 50)
                ' As in InsertFattura, a non-numeric Numero makes Integer.Parse throw and the
                ' Catch sets errCode -1.
                OLD_FUNCTION.AddParameter(pCmd, "@numero", ParameterDirection.Input, Integer.Parse(_newFatt.Numero), SqlDbType.Int, 0)
                OLD_FUNCTION.AddParameter(pCmd, "@data", ParameterDirection.Input, _newFatt.Data, SqlDbType.DateTime, 0)
                OLD_FUNCTION.AddParameter(pCmd, "@codOperatore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(pCmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 1)

                Dim outputCode As SqlClient.SqlParameter = OLD_FUNCTION.AddParameter(pCmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                ' No inserted row counts as an error. The counter update runs before the output
                ' code is read, so a counter failure leaves _codFattura unchanged.
                If .ExecuteNonQuery() > 0 Then
                    IncrementaContatoreAttestatiEmessi(pCmd)
                    _codFattura = outputCode.Value
                Else
                    errCode = -1
                    MSG_ERR(ERRORINSERTONTABLE, True)
                End If

            End With

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Writes _iCount through the certificate counter procedure, reusing the command type and
    ''' transaction left on pCmd by InsertAttestatoEmesso. Exceptions are rethrown so that caller's
    ''' Catch sets errCode.
    ''' </summary>
    Private Sub IncrementaContatoreAttestatiEmessi(ByVal pCmd As SqlClient.SqlCommand)

        Try

            With pCmd
                .Parameters.Clear()

                .CommandText = "SP_INSERT_CONTATORE_ATTESTATIVENDITA_EMESSI"

                OLD_FUNCTION.AddParameter(pCmd, "@count", ParameterDirection.Input, _iCount, SqlDbType.Int, 0)
                .ExecuteNonQuery()

            End With

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Throw ex
        End Try

    End Sub

#End Region

End Class
