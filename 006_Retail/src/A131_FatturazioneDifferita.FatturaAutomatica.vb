' Issues one deferred summary invoice for one customer over a date range. The steps run in a fixed
' order: check that DDT rows exist, take the next invoice number, compute the totals, insert the
' invoice, link the DDT rows to it, print a detailed or simplified report, optionally mail the
' PDF, and log the run. All writes share one connection, one SqlCommand and one transaction, which
' are passed down to the helpers; the existence check and the number lookup open their own
' connections. The helpers hand results forward through form fields (_newFatt, _codFattura,
' _structTotali, _totaleMerce, _totaleVariazioneSuFattura, _reportPathSave), so each step depends
' on the ones before it having run. On failure a helper shows the error and sets the ByRef code to
' -1, and the caller then rolls back.
Imports System.Data.SqlClient
Imports ElriTor
Imports System.Net.Mail


Partial Public Class A131_FatturazioneDifferita
    Inherits System.Windows.Forms.Form

    'Inizializzazioni------------------
    'FINElnizializzazioni--------------

    Public Sub fatturaAutomatica(ByVal dayFatturazione As Integer, ByVal initdate As Date, ByVal enddate As Date, ByVal cliente As String, ByVal tipoFattura As Boolean, ByVal mail As String, ByVal pdf As String)


        ' This one command object is reused by every step in the transaction; each helper except
        ' the totals step clears its parameters before setting its own.
        Dim cmd As SqlCommand = Nothing
        Dim conn As New SqlConnection
        Dim perrCode As Short
        Dim ges As String
        Dim trans As SqlTransaction = Nothing
        ' Holds the VAT-mix code from the totals step: 1 means every document is at 22%, 2 every
        ' one at 21%, 3 a mix. It is passed on to the report step.
        Dim Iva2122 As Integer
        ' Both timestamps are stored in the history row.
        Dim dataCrezionePdf As Date
        Dim dataInvioPdf As Date


        Try

            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()
            ' Everything written from here on commits together at the single Commit in Case Else,
            ' or is rolled back on any failed step.
            trans = conn.BeginTransaction(IsolationLevel.ReadUncommitted)
            cmd = conn.CreateCommand
            ' A timeout of 0 lets every command on this object wait without limit.
            cmd.CommandTimeout = 0


            'Verifico che esistano fatture        
            If fatturaAutomatica_check_esistenza_ddt(initdate, enddate, cliente) = 0 Then
                ' Nothing has been written yet, so the run ends without a message when the check
                ' returns 0. The check also returns 0 after its own error, which it shows itself.
                Return
            End If

            'STEP 1: recupero nuovo numero di fattura
            perrCode = 0
            ' The number lookup runs on its own connection, outside trans, so a later Rollback
            ' here does not cover it. _newFatt.Numero is parsed again when the invoice is
            ' inserted.
            _newFatt = fatturaAutomatica_GetAnaFatturaNew(perrCode)
            If perrCode <> 0 Then
                trans.Rollback()
                Exit Sub
            End If


            'step2: calcolo totali dei ddt selezionati per inserirli nella fattura            
            Iva2122 = 0
            ' A failure inside the totals step returns 0 with perrCode -1. That is why the mix
            ' check on code 3 comes first and the perrCode check after it.
            Iva2122 = fatturaAutomatica_FindTotalsForReports(initdate, enddate, cliente, cmd, trans, perrCode)

            ' A mix of 21% and 22% documents cannot go on one invoice, so the range must be closed
            ' in separate runs.
            If Iva2122 = 3 Then
                trans.Rollback()
                ' This exception is handled by the Catch of this method, which shows it and returns.
                Throw New Exception("Sono presenti sia documenti con iva 21% che con iva 22%. Chiudere separatamente.")
            End If


            If perrCode <> 0 Then
                trans.Rollback()
                Exit Sub
            End If

            'step3: inserisce nuova fattura
            ges = ""
            ' ges is still empty here, so the invoice is inserted with an empty @iban.
            fatturaAutomatica_InsertFattura(conn, cmd, ges, trans, perrCode)
            If perrCode <> 0 Then
                trans.Rollback()
                Exit Sub
            End If

            'step4: associo i ddt alla fattura
            fatturaAutomatica_InsertDdtInFattura(cliente, initdate, enddate, cmd, trans, perrCode)
            If perrCode <> 0 Then
                trans.Rollback()
                Exit Sub
            End If

            'step5: stampo il report
            _reportPathSave = ""

            ' Both dates are reset so that a run leaving early never reuses earlier values.
            dataCrezionePdf = Nothing
            dataInvioPdf = Nothing
            If tipoFattura = True Then
                ' A detailed report is printed when tipoFattura is True and a simplified one when
                ' it is False. The report step is expected to set _reportPathSave and to signal -1
                ' or -2 through perrCode.
                fatturaAutomatica_StampaReportFatturaDifferitaDettagliata(ges, cliente, initdate, enddate, Iva2122, pdf, perrCode)
            Else
                fatturaAutomatica_StampaReportFatturaDifferitaSemplificata(ges, cliente, initdate, enddate, Iva2122, pdf, perrCode)
            End If
            ' Building the date from its parts drops the fractions of a second. The value is then
            ' sent as SmallDateTime, which SQL Server rounds to the minute, so 10:15:40 is stored
            ' as 10:16.
            dataCrezionePdf = New Date(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second)

            ' Only -1 and -2 undo the invoice here. Any other code, including 0, goes on to the
            ' mail and the commit.
            Select Case perrCode
                Case -1
                    'file del report non creato, quindi il file di verifica esito non è stato creato da ReportFatture

                    'cancello file del report
                    If _reportPathSave <> "" Then
                        ' A partly written report file is removed so that no PDF is left behind
                        ' for an invoice that is being rolled back.
                        If System.IO.File.Exists(_reportPathSave) Then
                            System.IO.File.Delete(_reportPathSave)
                        End If
                    End If

                    'ROLLBACK
                    trans.Rollback()
                    Exit Sub

                Case -2
                    'annullato in ReportFatture, 
                    trans.Rollback()
                    Exit Sub

                ' This is the success path: the invoice and the linked DDT rows are committed at
                ' the end of it.
                Case Else


                    'step6: spedizione mail
                    'verifico che tutti i parametri della funzione Spedisci mail siano compilati
                    If mail <> "" And _reportPathSave <> "" And Libreria_Impostazioni._VG_MAIL_MITTENTE_FATTURAZIONE_AUTOMATICA <> "" And Libreria_Impostazioni._VG_SMTP_FATTURAZIONE_AUTOMATICA <> "" And Libreria_Impostazioni._VG_CRED_USER_FATTURAZIONE_AUTOMATICA <> "" And Libreria_Impostazioni._VG_CRED_PWD_FATTURAZIONE_AUTOMATICA <> "" Then
                        ' If any setting is blank or the file is missing, no mail is sent and the
                        ' invoice is still committed. A send that fails, by contrast, rolls
                        ' everything back.
                        If System.IO.File.Exists(_reportPathSave) = True Then
                            ' Passing tipo 0 selects the body built by ritorna_corpo_mail. A False
                            ' result means SpedisciEmail has already shown the error.
                            If SpedisciEmail(Libreria_Impostazioni._VG_MAIL_MITTENTE_FATTURAZIONE_AUTOMATICA, mail, _reportPathSave, Libreria_Impostazioni._VG_SMTP_FATTURAZIONE_AUTOMATICA, Libreria_Impostazioni._VG_CRED_USER_FATTURAZIONE_AUTOMATICA, Libreria_Impostazioni._VG_CRED_PWD_FATTURAZIONE_AUTOMATICA, 0) = False Then
                                trans.Rollback()
                                Exit Sub
                            End If
                        End If
                    End If

                    ' This timestamp is taken even when no mail was sent, so it records the end of
                    ' the run rather than a confirmed delivery.
                    dataInvioPdf = New Date(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second)

                    'Insert in fatture_automatica_storico
                    ' A failed history row is shown by the insert and does not undo the invoice:
                    ' its PDF is written and may already be in the customer's mail.
                    fatturaAutomatica_InsertFatturaStorico(cliente, dayFatturazione, dataCrezionePdf, dataInvioPdf, _reportPathSave, mail, tipoFattura, cmd, trans, perrCode)

                    ' The commit runs whatever perrCode the history insert left behind.
                    trans.Commit()

            End Select

        Catch ex As Exception
            ' Every exception ends the run here without a Commit, and its message is shown.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            ' Every exit path, including this one and the early Returns, still runs the Finally
            ' block.
            Return

        Finally
            CheckConnection(conn)

        End Try

    End Sub


    ''' <summary>
    ''' Writes one history row for a finished run through the caller's command and transaction. The
    ''' caller passes the report path as pdf, not its own pdf argument. A write of zero rows is
    ''' turned into an exception, which is shown, and perrCode is set to -1.
    ''' </summary>
    Public Sub fatturaAutomatica_InsertFatturaStorico(ByVal cliente As String, ByVal dayFatturazione As Integer, ByVal dataCrezionePdf As Date, ByVal dataInvioPdf As Date, ByVal pdf As String, ByVal mail As String, ByVal tipoFattura As Boolean, ByVal cmd As SqlCommand, ByRef trans As SqlTransaction, ByRef perrCode As Short)

        Try
            With cmd
                ' Clearing is needed because the shared command still holds the parameters of the
                ' DDT update.
                .Parameters.Clear()

                .Transaction = trans
                .CommandText = "SP_FATTURAZIONE_AUTOMATICA_INSERT_STORICO"
                .CommandType = CommandType.StoredProcedure


                AddParameter(cmd, "@codcliente", ParameterDirection.Input, cliente, SqlDbType.NChar, 16)
                AddParameter(cmd, "@dayFatturazione", ParameterDirection.Input, dayFatturazione, SqlDbType.Int, 0)
                AddParameter(cmd, "@dataCrezionePdf", ParameterDirection.Input, dataCrezionePdf, SqlDbType.SmallDateTime, 0)
                AddParameter(cmd, "@dataInvioPdf", ParameterDirection.Input, dataInvioPdf, SqlDbType.SmallDateTime, 0)
                AddParameter(cmd, "@pdf", ParameterDirection.Input, pdf, SqlDbType.VarChar, 250)
                AddParameter(cmd, "@mail", ParameterDirection.Input, mail, SqlDbType.VarChar, 250)
                AddParameter(cmd, "@tipoFattura", ParameterDirection.Input, tipoFattura, SqlDbType.Bit, 0)

                ' The stored procedure must report at least one affected row, or the run counts as
                ' a failed insert.
                If .ExecuteNonQuery = 0 Then
                    Throw New Exception(Libreria_Impostazioni.ERRORINSERTONTABLE & " FATTURAZIONE_AUTOMATICA_STORICO")
                End If
            End With


        Catch ex As Exception
            perrCode = -1
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            Exit Sub

        End Try


    End Sub


    Private Function fatturaAutomatica_check_esistenza_ddt(ByVal intdate As Date, ByVal enddate As Date, ByVal cliente As String) As Integer

        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim cn As SqlClient.SqlConnection
        Dim newFatt As New Values.AnaDocumento
        Dim parCount As SqlParameter = Nothing
        ' This stays 0 when an exception occurs, and the caller treats 0 as having nothing to
        ' invoice.
        Dim esito As Integer = 0

        cn = New SqlClient.SqlConnection

        Try
            cn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            cn.Open()

            cmd = cn.CreateCommand
            parCount = Nothing

            With cmd
                .CommandText = "SP_FATTURAZIONE_AUTOMATICA_CHECK_ESISTENZA_DDT"
                .CommandType = CommandType.StoredProcedure


                AddParameter(cmd, "@codcliente", ParameterDirection.Input, cliente, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)
                AddParameter(cmd, "@datainizio", ParameterDirection.Input, intdate, SqlDbType.SmallDateTime, 0)
                AddParameter(cmd, "@datafine", ParameterDirection.Input, enddate, SqlDbType.SmallDateTime, 0)

                parCount = AddParameter(cmd, "@esito", ParameterDirection.Output, 0, SqlDbType.Int, 0)

                .ExecuteNonQuery()

            End With

            ' The output value is read only after ExecuteNonQuery has filled it in.
            esito = CInt(parCount.Value)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            Exit Try
        Finally
            CheckConnection(cn)


        End Try
        Return esito
    End Function

    ''' <summary>
    ''' Reserves the next invoice number for the current company on its own connection and stamps
    ''' the invoice with the current local time. On error it returns a document with no number and
    ''' sets errCode to -1.
    ''' </summary>
    Private Function fatturaAutomatica_GetAnaFatturaNew(ByRef errCode As Short) As Values.AnaDocumento

        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim cn As SqlClient.SqlConnection
        Dim newFatt As New Values.AnaDocumento
        Dim parNumero As SqlParameter = Nothing

        cn = New SqlConnection

        Try
            cn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            cn.Open()


            cmd = cn.CreateCommand
            parNumero = Nothing

            With cmd
                .CommandText = "SP_SELECT_NEXT_ID_FOR_FATTURE_EMESSE"
                .CommandType = CommandType.StoredProcedure

                AddParameter(cmd, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 16)
                parNumero = AddParameter(cmd, "@nextId", ParameterDirection.Output, 0, SqlDbType.Int, 0)

                .ExecuteNonQuery()

            End With

            ' The integer output is stored as a string; the insert step parses it back with
            ' Integer.Parse.
            newFatt.Numero = CStr(parNumero.Value)
            ' The full timestamp, seconds included, becomes @data (DateTime) of the invoice.
            newFatt.Data = Date.Now()



        Catch ex As Exception
            errCode = -1
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            Exit Try
        Finally
            CheckConnection(cn)


        End Try

        Return newFatt

    End Function

    ''' <summary>
    ''' Runs the totals stored procedure inside the transaction and stores the formatted taxable and
    ''' VAT amounts for the exempt, 4%, 10% and 20% buckets in _structTotali, plus the goods total
    ''' and the invoice-wide variation, for the report. It returns the VAT-mix code, or 0 with
    ''' errCode -1 on failure.
    ''' </summary>
    Private Function fatturaAutomatica_FindTotalsForReports(ByVal initdate As Date, ByVal enddate As Date, ByVal cliente As String, ByVal cmd As SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Short) As Integer

        Dim aliquotaIva2122 As SqlParameter
        Dim Iva2122 As Integer = 0
        Dim decimali As Integer 'vale 2 se i zeri dopo la virgola sono 2, 4 se dopo la virgola ci sono 4 zeri


        Try


            ' No Parameters.Clear here, so this step relies on being the first use of a freshly
            ' created command.
            With cmd
                .CommandText = "SP_CALCOLO_TOTALI_FOR_FATTURA_DIFFERITA"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans
                .CommandTimeout = 0

                AddParameter(cmd, "@codazienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)
                AddParameter(cmd, "@dataInizioRicerca", ParameterDirection.Input, initdate, SqlDbType.SmallDateTime, 0)
                AddParameter(cmd, "@dataFineRicerca", ParameterDirection.Input, enddate, SqlDbType.SmallDateTime, 0)
                AddParameter(cmd, "@modalityEsente", ParameterDirection.Input, Libreria_Impostazioni._VG_vendita_variazioneArticoliEsenti, SqlDbType.Bit, 1)
                AddParameter(cmd, "@codcliente", ParameterDirection.Input, cliente, SqlDbType.NChar, 16)
                ' With the price-precision setting on, the procedure rounds to 4 decimals; with it
                ' off, to 2.
                decimali = CInt(IIf(Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo, 4, 2))
                AddParameter(cmd, "@decimali", ParameterDirection.Input, decimali, SqlDbType.TinyInt, 0)
                ' Every amount comes back as decimal(18,9) and is formatted to the chosen
                ' precision only after the call.
                Dim imponibileEsente As SqlParameter = GestioneDB.GetParDecimal_OUT("@imponibileEsente", Decimal.Zero, 18, 9, 0)
                cmd.Parameters.Add(imponibileEsente)
                Dim ivaEsente As SqlParameter = GestioneDB.GetParDecimal_OUT("@ivaEsente", Decimal.Zero, 18, 9, 0)
                cmd.Parameters.Add(ivaEsente)
                Dim imponibileDieci As SqlParameter = GestioneDB.GetParDecimal_OUT("@imponibileDieci", Decimal.Zero, 18, 9, 0)
                cmd.Parameters.Add(imponibileDieci)
                Dim ivaDieci As SqlParameter = GestioneDB.GetParDecimal_OUT("@ivaDieci", Decimal.Zero, 18, 9, 0)
                cmd.Parameters.Add(ivaDieci)
                Dim imponibileVenti As SqlParameter = GestioneDB.GetParDecimal_OUT("@imponibileVenti", Decimal.Zero, 18, 9, 0)
                cmd.Parameters.Add(imponibileVenti)
                Dim ivaVenti As SqlParameter = GestioneDB.GetParDecimal_OUT("@ivaVenti", Decimal.Zero, 18, 9, 0)
                cmd.Parameters.Add(ivaVenti)
                Dim imponibileQuattro As SqlParameter = GestioneDB.GetParDecimal_OUT("@imponibileQuattro", Decimal.Zero, 18, 9, 0)
                cmd.Parameters.Add(imponibileQuattro)
                Dim ivaQuattro As SqlParameter = GestioneDB.GetParDecimal_OUT("@ivaQuattro", Decimal.Zero, 18, 9, 0)
                cmd.Parameters.Add(ivaQuattro)
                Dim totalemerce As SqlParameter = GestioneDB.GetParDecimal_OUT("@totaleMerce", Decimal.Zero, 18, 9, 0)
                cmd.Parameters.Add(totalemerce)
                Dim varSuTotale As SqlParameter = GestioneDB.GetParDecimal_OUT("@varSuTotale", Decimal.Zero, 18, 9, 0)
                cmd.Parameters.Add(varSuTotale)
                aliquotaIva2122 = New SqlParameter
                ' The first New SqlParameter is replaced at once by the one AddParameter returns;
                ' only the returned one is read.
                aliquotaIva2122 = AddParameter(cmd, "@IVA2122", ParameterDirection.Output, 0, SqlDbType.TinyInt, 0)

                .ExecuteNonQuery()

                ' The display format matches decimali. With precision off, an output of
                ' 12.345678900 is stored as the string "12.35".
                Dim formato As String = CStr(IIf(Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo, "0.0000", "0.00"))

                _structTotali.ImpDieci = Format(imponibileDieci.Value, formato)
                _structTotali.ImpEsente = Format(imponibileEsente.Value, formato)
                _structTotali.ImpQuattro = Format(imponibileQuattro.Value, formato)
                _structTotali.ImpVenti = Format(imponibileVenti.Value, formato)
                _structTotali.IvaDieci = Format(ivaDieci.Value, formato)
                _structTotali.IvaEsente = Format(ivaEsente.Value, formato)
                _structTotali.IvaQuattro = Format(ivaQuattro.Value, formato)
                _structTotali.IvaVenti = Format(ivaVenti.Value, formato)
                _totaleMerce = Format(totalemerce.Value, formato)
                ' Unlike the other totals, the variation is kept as a Decimal, not as a formatted
                ' string.
                _totaleVariazioneSuFattura = Decimal.Parse(varSuTotale.Value.ToString)

                Iva2122 = CInt(aliquotaIva2122.Value)
                '3 = sia iva 21 che iva 22
                '2 = tutti documenti con iva 21
                '1 = tutti documenti con iva 22

            End With


        Catch ex As Exception
            errCode = -1
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            Exit Try

        End Try

        Return Iva2122

    End Function

    Private Sub fatturaAutomatica_InsertFattura(ByVal conn As SqlClient.SqlConnection, ByVal cmd As SqlClient.SqlCommand, ByVal iban As String, ByVal trans As SqlClient.SqlTransaction, ByRef errCode As Short)

        Dim par As SqlClient.SqlParameter

        Try

            With cmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_INSERT_FATTURE_EMESSE"
                .CommandType = CommandType.StoredProcedure

                AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                ' The progressive id is fetched on the same connection and transaction, so its
                ' read takes part in the uncommitted work.
                AddParameter(cmd, "@progid", ParameterDirection.Input, GetProgIdForCode(conn, trans), SqlDbType.Int, 0)
                AddParameter(cmd, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codVettore", ParameterDirection.Input, "", SqlDbType.NChar, 16)           'aggiunto 20170307
                AddParameter(cmd, "@iban", ParameterDirection.Input, iban, SqlDbType.VarChar, 50)
                ' The number must be a valid integer string, which holds when the number lookup
                ' succeeded.
                AddParameter(cmd, "@numero", ParameterDirection.Input, Integer.Parse(_newFatt.Numero), SqlDbType.Int, 0)
                AddParameter(cmd, "@data", ParameterDirection.Input, _newFatt.Data, SqlDbType.DateTime, 0)
                AddParameter(cmd, "@codOperatore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                AddParameter(cmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 1)

                par = AddParameter(cmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                If .ExecuteNonQuery > 0 Then

                    ' The counter is advanced only after a row was inserted, and inside the same
                    ' transaction, so a later rollback covers it too.
                    IncrementaContatoreFatture(cmd)
                    ' par still holds the output that ExecuteNonQuery wrote, even though the
                    ' command is used again by the counter call above.
                    _codFattura = CStr(par.Value)


                Else
                    Throw New Exception(Libreria_Impostazioni.ERRORINSERTONTABLE)
                End If

            End With

        Catch ex As Exception
            errCode = -1
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            Exit Try
        End Try

    End Sub

    ''' <summary>
    ''' Marks the customer's DDT rows in the date range as invoiced and not excluded, and ties them
    ''' to _codFattura inside the transaction. Touching no row counts as an error, so an invoice is
    ''' never kept without linked DDT rows.
    ''' </summary>
    Private Sub fatturaAutomatica_InsertDdtInFattura(ByVal cliente As String, ByVal initdate As Date, ByVal enddate As Date, ByVal pCmd As SqlClient.SqlCommand, ByVal trans As SqlClient.SqlTransaction, ByRef errCode As Short)


        Try

            With pCmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_UPDATE_DDT_EMESSI_FROM_CODFATTURA"
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@codazienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)
                AddParameter(pCmd, "@codOpertore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@dataInizioRicerca", ParameterDirection.Input, initdate, SqlDbType.SmallDateTime, 0)
                AddParameter(pCmd, "@dataFineRicerca", ParameterDirection.Input, enddate, SqlDbType.SmallDateTime, 0)
                AddParameter(pCmd, "@escluso", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                AddParameter(pCmd, "@fatturato", ParameterDirection.Input, True, SqlDbType.Bit, 1)
                ' This must be the code set by the insert step just before; with an empty code the
                ' DDT rows would point to no invoice.
                AddParameter(pCmd, "@codFattura", ParameterDirection.Input, _codFattura, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                AddParameter(pCmd, "@codcliente", ParameterDirection.Input, cliente, SqlDbType.NChar, 16)

                If .ExecuteNonQuery = 0 Then
                    Throw New Exception(Libreria_Impostazioni.ERRORUPDATEONTABLE & " DDT_EMESSI")
                End If

            End With

        Catch ex As Exception
            errCode = -1
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            Exit Try

        End Try

    End Sub

    ''' <summary>
    ''' Sends one HTML mail with high priority and the given file attached as a PDF, using the given
    ''' SMTP host and credentials. It returns True only if Send completed; otherwise it shows the
    ''' error and returns False.
    ''' </summary>
    Public Function SpedisciEmail(ByVal mittente As String, ByVal destinatario As String, ByVal nomeFiledati As String, ByVal smtp As String, ByVal user As String, ByVal pwd As String, ByVal tipo As Short) As Boolean

        Dim esito As Boolean = False

        Try
            Using mail As New MailMessage()
                ' An invalid sender or recipient address throws here and ends up as a False
                ' result.
                mail.From = New MailAddress(mittente, "")

                mail.To.Add(New MailAddress(destinatario, Nothing))

                mail.Subject = "Fattura Riepilogativa"
                ' With tipo 0 the body comes from ritorna_corpo_mail; with any other value it is a
                ' fixed sentence. Both are wrapped in the same Arial HTML.
                If tipo = 0 Then
                    mail.Body = "<html><head></head><body><FONT face=""Arial"">" & ritorna_corpo_mail() & "</FONT></body></html>"
                Else
                    mail.Body = "<html><head></head><body><FONT face=""Arial"">Rimettiamo in allegato Fattura Riepilogativa</FONT></body></html>"
                End If

                mail.IsBodyHtml = True
                mail.Priority = MailPriority.High

                ' The attachment is always labelled application/pdf, whatever the file holds.
                Dim file As New System.Net.Mime.ContentType(System.Net.Mime.MediaTypeNames.Application.Pdf)

                mail.Attachments.Add(New System.Net.Mail.Attachment(nomeFiledati, file))

                Dim smtpclient As New SmtpClient(smtp)

                smtpclient.Credentials = New System.Net.NetworkCredential(user, pwd)
                ' The send gives up after 30000 ms, which is 30 seconds.
                smtpclient.Timeout = 30000
                '--------------------------------------------------------------
                smtpclient.Send(mail)

                mail.DeliveryNotificationOptions = DeliveryNotificationOptions.OnFailure

            End Using

            ' This line is reached only after the Using block has disposed the message, which also
            ' releases the attached file.
            esito = True

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try

        Return esito

    End Function


End Class
