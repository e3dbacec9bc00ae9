' Closes the active bill of a secondary station and writes it as a receipt.
' NuovaChiudiContoSecondaria first checks the BYPASS_SafePay outcome when that payment path
' applies, then spreads any total variation over the bill. It gets a new receipt code from
' AUTOINCID_Scontrini and runs the insert procedure in one transaction. After the commit it
' updates last-sale data, resets the bill, toggles the station attach flag and records fidelity
' movements. The other methods are stored-procedure helpers, each using its own connection except
' CheckIfFidelityIsOutOfTime, which reuses the shared _conn field, and InsertTaglioBuono, which
' runs on a command the caller passes in.
Imports System.Runtime.CompilerServices
Imports System.Security.Cryptography.X509Certificates

Imports LibreriaRegistratori
Imports System.Data.SqlClient
Imports ElriTor.GestioneDB
Imports CrystalDecisions.CrystalReports.Engine
Imports ElriTor
Imports ElriTor.ControlloLicenza
Imports ElriTor.MODI
Imports ElriTor.FidelityCards

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

#Region " Controls "
#End Region

#Region " Variabili "

#End Region

#Region " Routine standard "

#Region " Gestione Scontrino "

    ''' <summary>
    ''' Receives the document code, the payment code and the document type. An early Return leaves
    ''' the bill open and writes nothing. Errors raised once the receipt phase starts are traced,
    ''' rolled back if uncommitted, and rethrown.
    ''' </summary>
    Private Sub NuovaChiudiContoSecondaria(ByVal codDocumento As String, ByVal codPagamento As String, ByVal docType As Values.ValueDocumentType)

        '------------------------------------------------
        '   RICHIAMO BYPASS GESTIONE SAFE PAY
        '------------------------------------------------
        Try
            If (Libreria_Impostazioni._VG_SafePay_state = True) Then
                ' Mid takes the characters from the sixth to the end, so only a code whose tail
                ' from position six is exactly "A012" matches. A nine-character code with A012 in
                ' positions six to nine matches; a longer one does not.
                If (Mid(codPagamento.Trim.ToUpper, 6) = "A012") Then
                    '----------------------------------------------------------------------------------------
                    'chiamata al BYPASS, che torna i codici relativi allo stato delle transazioni
                    '----------------------------------------------------------------------------------------
                    Dim _RISULTATO_SafePay As Integer = BYPASS_SafePay(TOTCONTO)

                    ' There is no Case Else, so 0, the range -21..-4, positive codes and codes
                    ' below -21 all fall through and the close continues.
                    Select Case _RISULTATO_SafePay
                        Case -21 To -4

                        ' Throwing here lands in the Catch at the end of this block, which traces
                        ' the error and returns, so the caller sees no exception and the bill
                        ' stays open.
                        Case 0
                            '---------------------------------------------
                            'pagamento andato a buon fine, si prosegue
                            '---------------------------------------------

                        Case -2, -1
                            '-----------------------------------------------------------------------------
                            'genero eccezione per bloccare inserimento se l'incasso non è andato a buon fine
                            '-----------------------------------------------------------------------------
                            Throw New Exception("Errore di gestione SafePay " & _RISULTATO_SafePay)

                        ' The close is dropped silently, with no trace and no message.
                        Case -3
                            Return
                    End Select
                End If
            End If
        Catch ex As Exception
            ' Any failure while checking the payment stops the close before a receipt code is
            ' taken or any table is touched.
            ElriTor.GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            Return
        End Try


        ' The display step is separate so that a failure reading or showing the message is
        ' swallowed and never blocks the close.
        Try
            If (Libreria_Impostazioni._VG_SafePay_state = True) Then
                ' The message is shown only at diagnostic level 3, and blank text is skipped.
                If (Mid(codPagamento.Trim.ToUpper, 6) = "A012") AndAlso (Libreria_Impostazioni._VG_SafePay_diagnostic = 3) Then

                    Dim _DISPLAY_DATA As String = DISPOSITIVO_SafePay.SafePay_Message()

                    If _DISPLAY_DATA.Trim = "" Then

                    Else
                        '------------------------------------------------
                        'VISUALIZZO I DATI SEGNALATI NEL DISPLAY SAFE PAY
                        '------------------------------------------------
                        VisualizzazioneMessaggi.MSG_INFO("SafePay" & vbCrLf & _DISPLAY_DATA, True)

                    End If

                End If
            End If

        Catch ex As Exception

        End Try


        Dim cx As SqlConnection = Nothing
        Dim ct As SqlTransaction = Nothing
        Dim cmd As SqlCommand = Nothing

        Dim importoFidelity As Decimal = 0
        Dim VG_nuovoCodiceScontrino As String = ""

        ' This runs after the payment check, so BYPASS_SafePay always sees the caller's payment
        ' code. Only the receipt insert gets the fixed fidelity code.
        If (_codiceFidelityPassata <> "") And (_okCardForSell = True) Then
            codPagamento = "1UTAUA0112"
            ' This value is kept for the fidelity movement, print and fingerprint calls after the
            ' commit, because the bill is reset before they run.
            importoFidelity = _totContoWithfidelity
        End If

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' Chiusura conto secondario per la secondaria

            ' autoNum dello scontrino
            VG_nuovoCodiceScontrino = Me.AUTOINCID_Scontrini

            Dim variazione As Decimal = 0
            Dim codCliente As String = ""
            Dim resto As Decimal = 0

            '------------------------------------------
            'debug variazioni finali del pagamento
            '-------------------------------------------
            variazione = _matriceConti(_idCA).VARSUTOTAssoluta + _matriceConti(_idCA).VARCLIAssoluta

            codCliente = _entClienteCorrente._codice
            ' The change is read here for NuovaInviaInfoSecondarie, before the bill is reset.
            resto = _matriceConti(_idCA).RESTOCONTO

            '--------------------------------
            'gestione variazione
            '--------------------------------
            If variazione <> 0 Then
                ' Credit notes always spread the variation in exempt mode. Other documents follow
                ' the sales setting.
                If docType <> Values.ValueDocumentType.NotaDiCredito Then
                    ' This runs on its own connection, outside the receipt transaction, and shows
                    ' its own errors without rethrowing. The receipt is therefore written even if
                    ' the redistribution failed.
                    Me.VentilazioneVariazioneSuTotale(variazione, Libreria_Impostazioni._VG_vendita_variazioneArticoliEsenti)
                Else
                    Me.VentilazioneVariazioneSuTotale(variazione, True)
                End If
            End If


            ' --------------- Aggiornamento tabelle SCONTRINI e SCONTRINITESTA ( SP_NEWCHIUSURASCONTRINO_INSERT_SCONTRINO_SECONDARIA() )----------
            If IsNothing(cx) Then cx = New SqlConnection
            cx.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            cx.Open()
            ' The transaction covers only the single insert procedure below. Fidelity and display
            ' steps happen after the commit and are not rolled back with it.
            ct = cx.BeginTransaction(IsolationLevel.ReadCommitted)

            cmd = cx.CreateCommand
            cmd.Transaction = ct

            With cmd
                .CommandText = "SP_NEWCHIUSURASCONTRINO_INSERT_SCONTRINO_SECONDARIA"
                .CommandType = CommandType.StoredProcedure
            End With
            Call OLD_FUNCTION.AddParameter(cmd, "@nuovoCodiceScontrino", ParameterDirection.Input, VG_nuovoCodiceScontrino, SqlDbType.NChar, 16)

            Call OLD_FUNCTION.AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            Call OLD_FUNCTION.AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            Call OLD_FUNCTION.AddParameter(cmd, "@idConto", ParameterDirection.Input, _idCA, SqlDbType.BigInt, 0)
            Call OLD_FUNCTION.AddParameter(cmd, "@codOperatore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
            Call OLD_FUNCTION.AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            Call OLD_FUNCTION.AddParameter(cmd, "@codTurno", ParameterDirection.Input, _codTurnoOpzionato, SqlDbType.NChar, 16)
            Call OLD_FUNCTION.AddParameter(cmd, "@codDocumento", ParameterDirection.Input, codDocumento, SqlDbType.NChar, 16)
            Call OLD_FUNCTION.AddParameter(cmd, "@codPagamento", ParameterDirection.Input, codPagamento, SqlDbType.NChar, 16)
            Call OLD_FUNCTION.AddParameter(cmd, "@partitaIva", ParameterDirection.Input, _txtPiva.Text, SqlDbType.NChar, 11)
            Call OLD_FUNCTION.AddParameter(cmd, "@codiceFiscale", ParameterDirection.Input, _txtCodFisc.Text, SqlDbType.NChar, 16)
            Call OLD_FUNCTION.AddParameter(cmd, "@codCliente", ParameterDirection.Input, codCliente, SqlDbType.NChar, 16)
            Call OLD_FUNCTION.AddParameter(cmd, "@isReso", ParameterDirection.Input, _nuovaGestioneResi, SqlDbType.Bit, 0)


            ' The procedure is told to round to 4 decimals when price precision is active,
            ' otherwise to 2.
            Dim DEC As Integer = IIf(Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo, 4, 2)
            Call OLD_FUNCTION.AddParameter(cmd, "@decimali", ParameterDirection.Input, DEC, SqlDbType.TinyInt, 0)

            'Parametro indicante modalità tavoli permanenti
            Dim useTavoliPermanenti As Boolean = Libreria_Impostazioni._VG_MAPPA_TAVOLIPERMANENTI
            Call OLD_FUNCTION.AddParameter(cmd, "@tavoliPermanenti", ParameterDirection.Input, useTavoliPermanenti, SqlDbType.Bit, 0)


            ' --------------- Esecuzione transazione ---------------
            cmd.ExecuteNonQuery()

            ct.Commit()
            ' Clearing ct after the commit keeps the Catch from calling Rollback on a transaction
            ' that is already committed.
            ct = Nothing

            Call OLD_FUNCTION.CheckConnection(cx)


            ' Returns skip the last-sale record, the secondary info send and the customer display.
            If Not _nuovaGestioneResi Then
                ' utltima vendita effettuata per interrogazione
                Call ScriviUltimaVendita(VG_nuovoCodiceScontrino)

                ' The last-sale value is read back into the article count box right after it is
                ' written.
                _txtArticoliNumber.Text = Me.CaricaUltimaVendita

                ' Guards against an empty receipt number.
                If VG_nuovoCodiceScontrino <> "" Then

                    ' The change captured before the commit is passed on, together with the
                    ' current VAT and fiscal code text.
                    Call Me.NuovaInviaInfoSecondarie(_idCA, Libreria_Impostazioni._VG_UTENTE_codice, AppParameters.Postazione, False, 0, "", resto, _txtPiva.Text, _txtCodFisc.Text, _nonFiscaleOnDemand, _duplicazioneScontrino)

                    ' ------------- AVANZAMENTO VISUALIZZAZIONE INFO VENDITA
                    Call Me.VisualizzaMessaggioDisplay(TOTCONTO, _matriceConti(_idCA).RESTOCONTO, True)

                End If
            End If

            ' reset del conto attivo
            Select Case CType(_idCA, Long)
                ' Table bills use ids 5001 to 7000. With permanent tables on, they are reset with
                ' False, so a bill with id 5500 calls ResetContoAttivo(False); every other bill
                ' passes True.
                Case 5001 To 7000 ' Conti tavolo
                    Me.ResetContoAttivo(Not Libreria_Impostazioni._VG_MAPPA_TAVOLIPERMANENTI)
                Case Else
                    Me.ResetContoAttivo(True)
            End Select

            ' ---------- GESTIONE FLAG SU POSTAZIONE SECONDARIAS
            If GestioneDBSecondario.getAttachState(AppParameters.Postazione) Then
                ' The return value of setAttachDetach decides which of the two customer icons is
                ' visible, so exactly one shows.
                Dim alreadyIn As Boolean = GestioneDBSecondario.setAttachDetach(AppParameters.Postazione)
                Me._picCliente_OFF.Visible = Not alreadyIn
                Me._picCliente_ON.Visible = alreadyIn
            End If

            'In caso di vendita con fidelity inserisco il codice scontrino con il quale e' stato collegato il movimento di vendita
            'Gestione fidelity: controllo se cardForSell=true e se e' presente un codice scontrino
            'Filtro il movimento di vendita (categoria '3' cardSale)
            If (_codiceFidelityPassata <> "") And (_okCardForSell = True) Then
                ' Category 3 links the sale movement to the receipt just committed. A failure here
                ' cannot undo that receipt.
                Dim risultMovimento As Integer = movimentoFidelity(_codiceFidelityPassata, importoFidelity, True, 3, VG_nuovoCodiceScontrino, False)

                ' Results 0 and 5 are not reported. Any other result is turned into text by
                ' codificaErroreMovimentoFidelity and shown.
                If risultMovimento <> 0 And risultMovimento <> 5 Then
                    VisualizzazioneMessaggi.MSG_ERR(codificaErroreMovimentoFidelity(risultMovimento), True)
                End If

                If _stampaFidelity Then
                    Call InviaStampaDatiFidelity(AppParameters.Postazione, _denominazioneClienteFidelity, _barcodeFidelity, _unitaFidelity, _tipologiaFidelity, _residuoFidelity, importoFidelity)
                End If

                ' A fingerprint movement is recorded only when an id is linked to the card, using
                ' the same amount as the sale movement.
                If _IDimprontaAssociataFidelity <> 0 Then
                    Call movimentoConImpronta(_IDimprontaAssociataFidelity, importoFidelity)
                End If
            End If

        Catch ex As Exception

            ' errore in chiusura.
            ElriTor.GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)

            ' A rollback happens only if the failure came before the commit. Later failures, such
            ' as in fidelity or display, leave the receipt saved.
            If Not (ct Is Nothing) Then ct.Rollback()
            ' chiudo la connessione
            GestioneDB.DestroyConnection(cx)
            ' rilancio l'eccezzione
            Throw ex


        End Try

        ' The wait cursor is reset here only on the normal path, because the Catch rethrows before
        ' reaching this line.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Gets the next receipt code from the database for the current root and company keys. A failed
    ''' call is thrown to the caller, whose close then stops before any receipt is written.
    ''' </summary>
    Public Function AUTOINCID_Scontrini() As String

        Dim cx As New SqlConnection
        Dim cmd As SqlCommand = Nothing

        Dim lx As SqlParameter = New SqlParameter()
        Dim AutoNum As String = ""

        Try

            If IsNothing(cx) Then cx = New SqlConnection
            cx.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            cx.Open()
            cmd = cx.CreateCommand
            With cmd
                .CommandText = "SP_AUTOINCID_SCONTRINI"
                .CommandType = CommandType.StoredProcedure
            End With

            Call OLD_FUNCTION.AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            Call OLD_FUNCTION.AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            ' The output parameter is NChar(16), matching the @nuovoCodiceScontrino input of the
            ' close procedure.
            lx = OLD_FUNCTION.AddParameter(cmd, "@code", ParameterDirection.Output, 0, SqlDbType.NChar, 16)

            ' --------------- Esecuzione transazione ---------------
            cmd.ExecuteNonQuery()

            ' AutoNum stays empty if no output parameter was returned, and the caller then skips
            ' the info send.
            If Not IsNothing(lx) Then AutoNum = lx.Value

        Catch exSQL As Exception
            ' The closes that call this function report the error and keep the bill.
            Throw
        Finally
            ' The connection is destroyed on both the success and the rethrow paths.
            GestioneDB.DestroyConnection(cx)
        End Try

        Return AutoNum
    End Function

    ''' <summary>
    ''' Spreads a total variation over the rows of the active bill. Errors are shown to the user and
    ''' not rethrown, so callers carry on either way.
    ''' </summary>
    Private Sub VentilazioneVariazioneSuTotale(ByVal variazione As Decimal, ByVal modalityEsente As Boolean)

        Dim cx As New SqlConnection
        Dim cmd As SqlCommand = Nothing

        Try

            If IsNothing(cx) Then cx = New SqlConnection
            cx.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            cx.Open()
            cmd = cx.CreateCommand
            With cmd
                ' The fidelity variant of the procedure is chosen under the same condition that
                ' adds @codfidelity below, so the procedure and its parameters always match.
                If _codiceFidelityPassata <> "" Then
                    .CommandText = "SP_NEWCHIUSURASCONTRINO_RICALCOLO_VENTILAZIONE_WITH_FIDELITY"
                Else
                    .CommandText = "SP_NEWCHIUSURASCONTRINO_RICALCOLO_VENTILAZIONE"
                End If

                .CommandType = CommandType.StoredProcedure
            End With

            ' parametri di ingresso
            Call OLD_FUNCTION.AddParameter(cmd, "@idConto", ParameterDirection.Input, _idCA, SqlDbType.BigInt, 0)
            Call OLD_FUNCTION.AddParameter(cmd, "@codOperatore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
            Call OLD_FUNCTION.AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            Call OLD_FUNCTION.AddParameter(cmd, "@modalityEsente", ParameterDirection.Input, modalityEsente, SqlDbType.Bit, 0)

            ' The variation is sent as decimal(18,9), so the rounding happens only in the
            ' procedure, at the @decimali scale.
            cmd.Parameters.Add(GestioneDB.GetParDecimal__IN("@variazioneTotale", variazione, 18, 9, 0))

            Dim DEC As Integer = IIf(Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo, 4, 2)
            Call OLD_FUNCTION.AddParameter(cmd, "@decimali", ParameterDirection.Input, DEC, SqlDbType.TinyInt, 0)
            '
            ' PARAMETRO PER NON MANDARE ARTICOLI SPECIFICATI COME FIDELITY (PREMI E NON SI VUOLE SOTTRAZIONE VALORE)
            '
            If _codiceFidelityPassata <> "" Then
                cmd.Parameters.Add(GestioneDB.GetPar__IN("@codfidelity", _codiceFidelityPassata, SqlDbType.NChar, 16))
            End If

            ' --------------- Esecuzione transazione ---------------
            cmd.ExecuteNonQuery()

        Catch exSQL As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(exSQL, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(cx)
        End Try

    End Sub
    ''' <summary>
    ''' Spreads a meal-voucher total over the bill's non-exempt articles and returns the amount left
    ''' over. It returns 0 when the procedure gives NULL or fails.
    ''' </summary>
    Private Function VentilazioneBuoniPastoSuArticoliNonEsenti(ByVal totaleBuoni As Decimal) As Decimal

        Dim cx As New SqlConnection

        Dim cmd As SqlCommand = Nothing

        Dim resBuoni As Decimal = 0

        Dim residuoBuoni As SqlParameter = Nothing

        Try

            If IsNothing(cx) Then cx = New SqlConnection
            cx.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            cx.Open()
            cmd = cx.CreateCommand
            With cmd
                .CommandText = "SP_NEWCHIUSURASCONTRINO_RICALCOLO_VENTILAZIONE_BUONIPASTO"
                .CommandType = CommandType.StoredProcedure
            End With

            Call OLD_FUNCTION.AddParameter(cmd, "@idConto", ParameterDirection.Input, _idCA, SqlDbType.BigInt, 0)
            Call OLD_FUNCTION.AddParameter(cmd, "@codOperatore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
            Call OLD_FUNCTION.AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            cmd.Parameters.Add(GestioneDB.GetParDecimal__IN("@totaleBuoni", totaleBuoni, 18, 9, 0))

            ' parametri di uscita
            residuoBuoni = GestioneDB.GetParDecimal_OUT("@residuoBuoni", 0D, 18, 9, 0)
            ' The output parameter starts at 0 and is read back after ExecuteNonQuery.
            cmd.Parameters.Add(residuoBuoni)

            Dim DEC As Integer = IIf(Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo, 4, 2)
            Call OLD_FUNCTION.AddParameter(cmd, "@decimali", ParameterDirection.Input, DEC, SqlDbType.TinyInt, 0)

            ' --------------- Esecuzione transazione ---------------
            cmd.ExecuteNonQuery()

            If Not (IsDBNull(residuoBuoni.Value)) Then
                ' The output value is converted with Decimal.Parse, which relies on the value's
                ' text form under the current culture.
                resBuoni = Decimal.Parse(residuoBuoni.Value)
            End If

        Catch exSQL As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(exSQL, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(cx)
        End Try

        Return resBuoni
    End Function

    ''' <summary>
    ''' funzione che ritorna la scadenza di una fidelity
    ''' tramite il suo barcode
    ''' </summary>
    ''' <param name="barcodeFidelity">circuito della fidelity</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckIfFidelityIsOutOfTime(ByVal barcodeFidelity As String) As Boolean
        ' Uses the shared _conn field instead of a local connection, so it resets that field's
        ' connection string and opens it on every call.
        Dim cmd As SqlCommand = Nothing
        Dim resSum As SqlParameter

        ' The default of True means a failed call or a NULL result treats the card as expired.
        Dim outOfTime As Boolean = True

        Try

            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            _conn.Open()

            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_CHECK_IF_FIDELITY_IS_OUT_OF_TIME"
                .CommandType = CommandType.StoredProcedure
            End With

            Call OLD_FUNCTION.AddParameter(cmd, "@barcode", ParameterDirection.Input, barcodeFidelity, SqlDbType.NChar, 16)
            ' The output bit is preset to True, so the procedure must set it to report a card that
            ' is still valid.
            resSum = OLD_FUNCTION.AddParameter(cmd, "@result", ParameterDirection.Output, True, SqlDbType.Bit, 0)


            ' --------------- Esecuzione transazione ---------------
            cmd.ExecuteNonQuery()

            If Not (IsDBNull(resSum.Value)) Then
                outOfTime = resSum.Value
            End If

        Catch exSQL As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(exSQL, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            ' The connection is passed back to CheckConnection only if the shared field is set,
            ' because this method does not own its lifetime.
            If Not (IsNothing(_conn)) Then Call OLD_FUNCTION.CheckConnection(_conn)
        End Try

        Return outOfTime
    End Function

    ''' <summary>
    ''' Reads the bill's voucher rows on its own connection, outside the caller's transaction. Each
    ''' row is then inserted through the caller's command, which belongs to that transaction. Errors
    ''' are shown and rethrown so the caller can roll back.
    ''' </summary>
    Private Sub InsertIntoScontriniBuoniPasto(ByVal cCmdInTrans As SqlCommand, ByVal codiceScontrino As String)

        Dim cx As New SqlConnection
        Dim cmd As SqlCommand = Nothing

        Dim reader As SqlDataReader

        Try
            If IsNothing(cx) Then cx = New SqlConnection
            cx.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            cx.Open()

            cmd = cx.CreateCommand

            With cmd
                .Parameters.Clear()
                .CommandText = "SP_SELECT_CONTISCONTRINO_BUONI_FOR_CHIUDICONTO"
                .CommandType = CommandType.StoredProcedure
            End With

            'parametri di ingresso
            Call OLD_FUNCTION.AddParameter(cmd, "@idconto", ParameterDirection.Input, _idCA, SqlDbType.BigInt, 0)
            Call OLD_FUNCTION.AddParameter(cmd, "@codOperatore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
            Call OLD_FUNCTION.AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)

            reader = cmd.ExecuteReader

            While reader.Read()

                ' Quantity and value are passed as text and parsed in InsertTaglioBuono.
                InsertTaglioBuono(cCmdInTrans, reader("EMITTENTE").ToString, reader("QTA").ToString, reader("TAGLIO").ToString, codiceScontrino)

            End While

            reader.Close()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            Throw ex
        Finally
            ' chiudo la connessione
            Call OLD_FUNCTION.CheckConnection(cx)
        End Try

    End Sub

    ''' <summary>
    ''' The command is reused for every voucher row, so its parameters are cleared before each
    ''' insert.
    ''' </summary>
    Private Sub InsertTaglioBuono(ByVal pCmd As SqlCommand, ByVal codiceEmittente As String, ByVal qta As String, ByVal taglio As String, ByVal codiceScontrino As String)

        Try
            With pCmd
                .Parameters.Clear()
                .CommandText = "SP_INSERT_SCONTRINI_BUONIPASTO"
                .CommandType = CommandType.StoredProcedure
            End With

            Call OLD_FUNCTION.AddParameter(pCmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            Call OLD_FUNCTION.AddParameter(pCmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            Call OLD_FUNCTION.AddParameter(pCmd, "@codscontrino", ParameterDirection.Input, codiceScontrino, SqlDbType.NChar, 16)
            Call OLD_FUNCTION.AddParameter(pCmd, "@codemittente", ParameterDirection.Input, codiceEmittente, SqlDbType.NChar, 16)
            ' Double.Parse uses the current culture, so the text must follow its decimal
            ' separator. A parse failure is traced and rethrown.
            Call OLD_FUNCTION.AddParameter(pCmd, "@qta", ParameterDirection.Input, Double.Parse(qta), SqlDbType.Float, 0)
            Call OLD_FUNCTION.AddParameter(pCmd, "@taglio", ParameterDirection.Input, Double.Parse(taglio), SqlDbType.Float, 0)


            pCmd.ExecuteNonQuery()

        Catch ex As Exception
            ElriTor.GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Returns True when either the VAT number or the fiscal code box has any text, even whitespace
    ''' only. It returns False only when both are empty strings.
    ''' </summary>
    Private Function CheckIsScontrinoParlante() As Boolean
        If Not _txtPiva.Text.Equals("") Or Not (_txtCodFisc.Text.Equals("")) Then
            Return True
        End If

        Return False
    End Function

#End Region

#End Region

End Class
