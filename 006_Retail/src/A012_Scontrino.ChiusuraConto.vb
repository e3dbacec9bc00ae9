' Closes the active bill of the receipt control and writes it to the database. The public entry
' asks for the payment type, checks the fidelity card, checks amount limits and an optional
' SafePay deposit, then either hands the bill to GENERA_DOCUMENTO or closes it through
' NuovaChiudiConto or NuovaChiudiContoSecondaria. After that it resets UI flags and reloads the
' bill. The handheld path runs a shorter version that uses only the secondary closure. Shared
' state lives in the control's fields: _idCA picks the entry in _matriceConti, and flags such as
' _nuovaGestioneResi, _codiceFidelityPassata and _okCardForSell steer several stages.
Imports System.Data.SqlClient
Imports ElriTor
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.GestioneFiles
Imports ElriTor.GestioneDB
Imports ElriTor.Libreria_Impostazioni
Imports LibreriaRegistratori
Imports ElriTor.GestioneStampe
Imports ElriTor.AppParameters

Imports ElriTor.GUARDIAN
Imports ElriTor.GestioneMemoria
Imports ElriTor.Values
Imports ElriTor.DISPOSITIVO

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

#Region "GestioneChiusuraDelConto"


    Public Sub GestioneChiusuraDelConto(Optional ByVal CNRImmediato As Boolean = False)
        Try
            ' Selezione pagamento
            If _VG_SCONTRINO_TipologiaPagamentoObbligatoria And trigger_RICHIEDIIMPOSTAZIONEPAGAMENTO Then
                _trigger_RICHIEDIIMPOSTAZIONEPAGAMENTO = False
                ' The dialog starts from the payment code already stored on the active bill.
                Dim SelezionePagamentoOBJ As New B016_SelezionePagamenti(Me, Nothing, 0, 0, _matriceConti(_idCA).codicePagamento)
                SelezionePagamentoOBJ.ShowDialog(Me)
            End If
            ' Controlli 
            ControlloPresenzaArticoliConRichiestaQuantita()
            ' Chiusura procedure
            _timerSubtotaleDisplay.Enabled = False
            ' Suono
            If IO.File.Exists("C:\PROGETTI_RETAIL\MASTER\SUONI\closeBill.wav") Then
                ' SoundPlayer.Play plays in the background, so the closure goes on without waiting
                ' for the sound to finish.
                Dim playerx As New System.Media.SoundPlayer("C:\PROGETTI_RETAIL\MASTER\SUONI\closeBill.wav")
                playerx.Play()
            End If
            ' 1. Fase di processamento carta Fidelity
            If _nuovaGestioneResi = True Then
                ' For returns the fidelity code is cleared, so NuovaChiudiConto neither swaps in
                ' the fidelity payment code nor posts a fidelity movement for this bill.
                _codiceFidelityPassata = ""
            Else
                If _codiceFidelityPassata <> "" Then
                    ' For an expired card the user may stop the closure here. If they go on,
                    ' _okCardForSell is set to False, so the card is not used as payment later.
                    If CheckIfFidelityIsOutOfTime(_barcodeFidelity) Then
                        If MSG_QUESTION(_DG("09050560") & vbCrLf & _DG("09050561"), True) = False Then Exit Sub
                        _okCardForSell = False
                    Else
                        ' The card cannot be used for this sale. Type 4 gets its own confirmation
                        ' text, all other types share another, and declining either one leaves the
                        ' bill open.
                        If _okCardForSell = False Then
                            If _tipologiaFidelity = 4 Then
                                If MSG_QUESTION(_DG("09050563") & vbCrLf & _DG("09050564"), True) = False Then Exit Sub
                            Else
                                If MSG_QUESTION(_DG("09050566") & vbCrLf & _DG("09050567"), True) = False Then Exit Sub
                            End If
                        Else
                            ' For types 4 and 5 a negative delta only shows a notice with the
                            ' amount delta times -0.09. For example, a delta of -50 gives 4.50.
                            ' Closing goes on after the notice.
                            If _tipologiaFidelity = 4 Or _tipologiaFidelity = 5 Then
                                If _deltaFidelity < 0 Then
                                    MSG_INFO(_DG("09050569") & vbCrLf & _DG("09050570") & Format(CType(deltaFidelity, Double) * -0.09, "0.00") & _DG("09050571"), True)
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' 2. Resettaggio Tastierino    
            RESET_TASTIERINO_QUANTITA()
            ' 3. Generazione documento
            If _tbScontrino.Rows.Count > 0 Then
                ' Generazione del documento
                If (_entClienteCorrente._codice.Trim <> "1LTAUA010" And _emissioneDocumento = True) Then
                    '--------------------------------------SAFE PAY CHECK -------------------------------------------

                    If _VG_SafePay_state Then
                        ' The deposit is checked only when the diagnostic mode is 3. The device
                        ' value is divided by 100, so a reading of 1250 gives 12.50. A negative
                        ' reading leaves without any message, and a deposit below TOTCONTO leaves
                        ' with one.
                        If _VG_SafePay_diagnostic = 3 Then
                            Dim deposito As Decimal = DISPOSITIVO_SafePay.SafePay_DEPOSITO() / 100

                            If deposito < 0 Then
                                Exit Sub
                            Else
                                If deposito < TOTCONTO Then
                                    MSG_INFO("Deposito insufficente.", True)
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If

                    ' With both flags set, the closure stops before any document is produced.
                    If _HandycapProgramma And _Mod_RISTORANTE Then
                        MSG_INFO(SERVIZI_SCADUTI, True)
                        Exit Sub
                    End If

                    If _CNRimmediato = True Then
                        If _codiceFidelityPassata <> "" Then
                            ' With the immediate flag and a fidelity code, the subtotal variation
                            ' is replaced by the negated _scontoMaggiorazione. The bill is then
                            ' refilled, so GENERA_DOCUMENTO receives the updated variation.
                            _matriceConti(_idCA).VARSUTOTAssoluta = -_scontoMaggiorazione

                            FillConto(_idCA, False)
                        End If
                    End If

                    ' The amount passed is TOTCONTO minus the customer variation. The subtotal
                    ' variation is passed as a separate argument.
                    GENERA_DOCUMENTO(_entClienteCorrente._codice, _idCA, TOTCONTO - _matriceConti(_idCA).VARCLIAssoluta, _matriceConti(_idCA).VARSUTOTAssoluta, CNRImmediato)
                Else
                    ' This branch runs when the customer is the fixed code or document emission is
                    ' off. The bill's own payment code is saved and replaced by the default code.
                    ' The saved original is what the closure routines receive as codPagamento.
                    Dim SP_CODICEDEFAULTBACKUP As String = ""
                    SP_CODICEDEFAULTBACKUP = _matriceConti(_idCA).codicePagamento
                    _matriceConti(_idCA).codicePagamento = _codPagamentoDefault

                    '-------------------CORREZIONE CONTROLLO IMPORTO CONTO------------------------
                    Dim IMPORTOCONTO As Decimal = TOTCONTO

                    ' The limits apply to TOTCONTO as read after the payment code swap. When the
                    ' total is outside the range, the closure stops with the default code still
                    ' set on the bill.
                    If IMPORTOCONTO > _VG_Importo_massimo Then
                        MSG_ERR("IL TOTALE DEL CONTO " & vbCrLf & "E' SUPERIORE AL LIMITE IMPOSTATO", True)
                        Exit Sub
                    End If

                    If IMPORTOCONTO < _VG_Importo_minimo Then
                        MSG_ERR("IL TOTALE DEL CONTO " & vbCrLf & "E' INFERIORE AL LIMITE IMPOSTATO", True)
                        Exit Sub
                    End If

                    ' Without an attached secondary database, or whenever meal vouchers are
                    ' present, the bill goes to the main closure. Otherwise it goes to the
                    ' secondary closure and the cash drawer is opened directly.
                    If Not GESTIONEDBSECONDARIO.getAttachState(AppParameters.Postazione) Or CheckIsPresentBuoniPasto() Then
                        ' A talking receipt that is not a return is closed as ValSC. Every other
                        ' case is closed as ValDC.
                        If CheckIsScontrinoParlante() And _nuovaGestioneResi = False Then
                            ' Scontrino
                            NuovaChiudiConto(codDocumento:="", codPagamento:=SP_CODICEDEFAULTBACKUP, ValueDocumentType.ValSC)
                        Else
                            ' Documento
                            NuovaChiudiConto(codDocumento:="", codPagamento:=SP_CODICEDEFAULTBACKUP, ValueDocumentType.ValDC)
                        End If
                    Else
                        NuovaChiudiContoSecondaria(codDocumento:="", codPagamento:=SP_CODICEDEFAULTBACKUP, ValueDocumentType.ValDC)
                        ApriCassetto()
                    End If

                    ' Bonus steps gathered during the sale are announced, with one text for a
                    ' single step and a count for more. The counter is then zeroed so they are not
                    ' announced again on the next bill.
                    If _scattiBonusFidelity > 0 Then
                        If _scattiBonusFidelity = 1 Then
                            MSG_INFO(_DG("09050574"), True)
                        Else
                            MSG_INFO(_scattiBonusFidelity.ToString & _DG("09050576"), True)
                        End If
                        _scattiBonusFidelity = 0
                    End If

                End If
                ' Set attiva stampa copia numero.. 
                emissioneDocumento = True
            Else
                ' Non si emette documento ma la cassa si deve aprire 
                ApriCassetto()
            End If
            ' 4. UI
            If Not GestioneMemoria.Clean_GC Then Throw New Exception(ERROR_CLEAR_HM)
            ' These flags are reset for the next bill. Because disaster mode is cleared first, the
            ' two pictures below always end as OFF shown and ON hidden.
            _nonFiscaleOnDemand = False
            _nuovaGestioneResi = False
            _trigger_DISASTERMODE = False
            _trigger_RICHIEDIIMPOSTAZIONEPAGAMENTO = True
            _picArticolo_OFF.Visible = Not (_trigger_DISASTERMODE)
            _picArticolo_ON.Visible = (_trigger_DISASTERMODE)
            REFOCUS(Nothing, Nothing)
            ' 5. RELOAD CONTO
            ' Ricarico il conto dando al punto cassa la flag di ricresto
            If _idCA > 5000 Then
                ' Bills numbered above 5000 are reloaded afterwards. Bills from 5001 to 7000
                ' reload themselves when permanent tables are enabled; every other case returns to
                ' bill 1.
                If _VG_MAPPA_TAVOLIPERMANENTI = True And _idCA <= 7000 And _VG_MAPPA_TAVOLIPERMANENTI Then
                    CaricaDatiContoAttivo(_idCA)
                Else
                    CaricaDatiContoAttivo(1)
                End If
            End If

            ' The display timer is restarted only when display reset is enabled, using the
            ' configured interval.
            If displayReset Then
                _timerDisplay.Interval = displayTime
                _timerDisplay.Enabled = True
            End If


        Catch ex As Exception
            ' Errors are traced and shown in a message. Fields already changed before the failure
            ' stay as they are.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Handheld closure. It does nothing while SafePay is active, skips the payment dialog and the
    ''' fidelity checks, and exits silently on limit or meal voucher failures. Unlike the main path,
    ''' it never turns the payment trigger back on.
    ''' </summary>
    Private Sub GestioneChiusuraDelContoPALMARE()
        Try
            If _VG_SafePay_state Then Exit Sub
            ' Chiusura procedure
            _timerSubtotaleDisplay.Enabled = False

            ' Suono
            If IO.File.Exists("C:\PROGETTI_RETAIL\MASTER\SUONI\closeBill.wav") Then
                Dim playerx As New System.Media.SoundPlayer("C:\PROGETTI_RETAIL\MASTER\SUONI\closeBill.wav")
                playerx.Play()
            End If

            ' The fidelity code is cleared, so a card read earlier has no effect on a bill closed
            ' from the handheld.
            _codiceFidelityPassata = ""

            ' 2. Resettaggio Tastierino    
            RESET_TASTIERINO_QUANTITA()

            ' 3. Generazione documento
            If _tbScontrino.Rows.Count > 0 Then

                Dim SP_CODICEDEFAULTBACKUP As String = ""
                ' As in the main path, the default payment code is set on the bill. The saved
                ' original is passed to the secondary closure.
                SP_CODICEDEFAULTBACKUP = _matriceConti(_idCA).codicePagamento
                _matriceConti(_idCA).codicePagamento = _codPagamentoDefault

                '-------------------CORREZIONE CONTROLLO IMPORTO CONTO------------------------
                Dim IMPORTOCONTO As Decimal = TOTCONTO

                If IMPORTOCONTO > _VG_Importo_massimo Then
                    Exit Sub
                End If

                If IMPORTOCONTO < _VG_Importo_minimo Then
                    Exit Sub
                End If

                ' Bills with meal vouchers are left open here; the main path sends them to
                ' NuovaChiudiConto.
                If CheckIsPresentBuoniPasto() Then
                    Exit Sub
                End If

                ' When the workstation is not attached, setAttachDetach is called. Its result
                ' drives the customer icons, and document emission is turned off when the
                ' workstation ends up attached.
                If Not getAttachState(AppParameters.Postazione) Then

                    Dim attachState As Boolean = setAttachDetach(AppParameters.Postazione)

                    _picCliente_OFF.Visible = Not (attachState)
                    _picCliente_ON.Visible = attachState
                    emissioneDocumento = Not (attachState)

                End If

                ' The secondary closure runs in every case that passes the checks, whatever attach
                ' state was reached above.
                NuovaChiudiContoSecondaria(codDocumento:="", codPagamento:=SP_CODICEDEFAULTBACKUP, ValueDocumentType.ValDC)

                ' Emission is switched back on once the secondary closure returns.
                emissioneDocumento = True

            End If
            ' 4. UI
            If Not GestioneMemoria.Clean_GC Then Throw New Exception(ERROR_CLEAR_HM)
            _nonFiscaleOnDemand = False
            _nuovaGestioneResi = False
            _trigger_DISASTERMODE = False
            _picArticolo_OFF.Visible = Not (_trigger_DISASTERMODE)
            _picArticolo_ON.Visible = (_trigger_DISASTERMODE)
            REFOCUS(Nothing, Nothing)
            ' 5. RELOAD CONTO
            ' Ricarico il conto dando al punto cassa la flag di ricresto
            If _idCA > 5000 Then
                If _VG_MAPPA_TAVOLIPERMANENTI = True And _idCA <= 7000 And _VG_MAPPA_TAVOLIPERMANENTI Then
                    CaricaDatiContoAttivo(_idCA)
                Else
                    CaricaDatiContoAttivo(1)
                End If
            End If

            If displayReset Then
                _timerDisplay.Interval = displayTime
                _timerDisplay.Enabled = True
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    Private Function Check_Is_Peso_Imposto(ByVal codiceProdotto As String) As Boolean
        Dim FLG_IS_PESO_IMPOSTO As Boolean = False
        Dim ConnectionLocal As New System.Data.SqlClient.SqlConnection
        Dim sqlPar(1) As SqlParameter

        Try
            ConnectionLocal.ConnectionString = GestioneDB.getStringConnection(Applicativo.Magazzino)
            ConnectionLocal.Open()

            sqlPar(0) = GestioneDB.GetPar__IN("@codice", codiceProdotto, SqlDbType.NChar, 16)
            sqlPar(1) = GestioneDB.GetPar_OUT("@result", False, SqlDbType.Bit, 0)

            GestioneDB.EseguiSPInTransazione(ConnectionLocal, Nothing, "SP_CONTISCONTRINO_CHECK_IS_PESO_IMPOSTO", sqlPar, 0)

            ' The answer is read from the output parameter after the procedure runs.
            If CBool(sqlPar(1).Value) = True Then FLG_IS_PESO_IMPOSTO = True

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' The connection is destroyed in Finally, on both success and failure.
            GestioneDB.DestroyConnection(ConnectionLocal)
        End Try

        Return FLG_IS_PESO_IMPOSTO

    End Function
#End Region

#Region "Differenziazione Ordinativo"

    ''' <summary>
    ''' Clears the quantity-request flag of one bill row through a stored procedure on its own
    ''' connection. Errors are shown, not raised.
    ''' </summary>
    Private Sub ResetFlagRichiestaQuantita(ByVal IDRiga As Long)

        Dim ConnectionLocal As New System.Data.SqlClient.SqlConnection
        Dim sqlPar(0) As SqlParameter

        Try
            ConnectionLocal.ConnectionString = GestioneDB.getStringConnection(Applicativo.Magazzino)
            ConnectionLocal.Open()

            sqlPar(0) = GestioneDB.GetPar__IN("@IDRiga", IDRiga, SqlDbType.BigInt, 0)

            GestioneDB.EseguiSPInTransazione(ConnectionLocal, Nothing, "SP_UPDATE_RESET_RICHIEDIQUANTITA_RIGA", sqlPar, 0)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(ConnectionLocal)
        End Try
    End Sub

#End Region

#Region "Gestione NEW ReleasePrenotazione"

    ''' <summary>
    ''' Closes the bill through the main database in stages. First it settles SafePay and shows the
    ''' device message. Then it builds the description tags and spreads variations and meal vouchers
    ''' over the rows. Next it inserts the receipt in a transaction, then prints, resets the bill
    ''' and posts the fidelity movement.
    ''' </summary>
    Private Sub NuovaChiudiConto(ByVal codDocumento As String, ByVal codPagamento As String, ByVal docType As ValueDocumentType)

        Try
            ' SafePAY 
            If _VG_SafePay_state AndAlso Mid(codPagamento.Trim.ToUpper(), 6) = "A012" Then
                Dim esito As Integer = BYPASS_SafePay(TOTCONTO)
                ' A result of 0 or more goes on, and so do results from -4 to -21 and any other
                ' value. Results -1 and -2 throw, and -3 leaves quietly.
                Select Case esito
                    Case Is >= 0
                    Case -2 To -1
                        Throw New Exception("Errore di gestione SafePay " & esito)
                    Case -3
                        Exit Sub
                    Case -21 To -4
                    Case Else

                End Select
            End If
        Catch ex As Exception
            ' The error is only traced, with no message, and the sub leaves before anything is
            ' written.
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Exit Sub
        End Try

        Try
            '-------------------- VISUALIZZAZIONE A DISPLAY RESTO ----------------------
            If _VG_SafePay_state AndAlso Mid(codPagamento.Trim.ToUpper(), 6) = "A012" AndAlso _VG_SafePay_diagnostic = 3 Then
                ' The device message is shown when it is not blank. Any failure reading it is
                ' swallowed so the closure still goes on.
                Dim txtMSG As String = DISPOSITIVO_SafePay.SafePay_Message()
                If txtMSG.Trim <> "" Then MSG_INFO("SafePay" & vbCrLf & txtMSG, True)
            End If
        Catch ex As Exception
        End Try

        Dim Resto As Decimal
        Dim ConnectionLocal As System.Data.SqlClient.SqlConnection
        Dim documentCode As String
        Dim Tran As SqlTransaction
        Dim Com As SqlCommand

        documentCode = ""

        Tran = Nothing
        ConnectionLocal = Nothing
        Com = Nothing
        Resto = CDec(0)

        If _codiceFidelityPassata <> "" And _okCardForSell = True Then
            ' A card accepted for payment overrides the payment code. Resto takes the card total,
            ' and that amount is later posted as the fidelity movement and printed.
            codPagamento = "1UTAUA0112"
            Resto = _totContoWithfidelity
        End If

        Try

            ' Cursore di attesa
            Cursor.Current = Cursors.WaitCursor
            ' The receipt code is taken before the transaction opens. It is used for the insert,
            ' the last-sale record, the meal vouchers and the fidelity movement.
            documentCode = AUTOINCID_Scontrini()
            Dim TOTALEVARIAZIONE As Decimal = CDec(0)

            Dim _entCliente As String = ""
            Dim _resto As Decimal = CDec(0)

            ' Both variations are summed before they are spread over the rows. For example, a
            ' subtotal variation of -2 and a customer variation of -3 spread -5.
            TOTALEVARIAZIONE = _matriceConti(_idCA).VARSUTOTAssoluta + _matriceConti(_idCA).VARCLIAssoluta
            _entCliente = _entClienteCorrente._codice
            _resto = _matriceConti(_idCA).restoConto

            ' Tags are added in a fixed order: return, fidelity payment, meal vouchers, then one
            ' letter for the document type. For example, a non-return with vouchers closed as
            ' ValSC gives "/2/H". The result goes into the 100-character @descrizione.
            Dim msg As String = ""
            If _nuovaGestioneResi Then msg = msg & "/M"
            If codPagamento = "1UTAUA0112" Then msg = msg & "/1"
            If _matriceConti(_idCA).totaleBuoni > 0 Then msg = msg & "/2"

            Select Case docType
                Case ValueDocumentType.ValFC
                    msg = msg & "/A"
                Case ValueDocumentType.ValRF
                    ' ValRF also records the next fiscal receipt number held by
                    ' A130_Documentistica.
                    msg = msg & "/B" & "/(Rif.S.F. " & A130_Documentistica._prossimoNumeroScontrino & ")"
                Case ValueDocumentType.ValFT
                    msg = msg & "/C"
                Case ValueDocumentType.ValNC
                    msg = msg & "/D"
                Case ValueDocumentType.ValOL
                    msg = msg & "/E"
                Case ValueDocumentType.ValBC
                    msg = msg & "/F"
                Case ValueDocumentType.ValDC
                    msg = msg & "/G"
                Case ValueDocumentType.ValSC
                    msg = msg & "/H"
                Case ValueDocumentType.ValDT
                    msg = msg & "/I"
                Case ValueDocumentType.ValDI
                    msg = msg & "/L"
            End Select

            ' GESTIONE VENTILAZIONE VARIAZIONE
            If Not (TOTALEVARIAZIONE = 0) Then
                ' ValDT always spreads the variation over exempt items as well; other document
                ' types follow the setting.
                If docType <> ValueDocumentType.ValDT Then
                    VentilazioneVariazioneSuTotale(TOTALEVARIAZIONE, _VG_vendita_variazioneArticoliEsenti)
                Else
                    VentilazioneVariazioneSuTotale(TOTALEVARIAZIONE, True)
                End If
            End If
            ' Gestione Buoni Pasto
            Dim totBuoniPasto As Decimal = CDec(0)
            Dim resiBuoniPasto As Decimal = CDec(0)

            ' Meal vouchers are ignored on returns, so no voucher spreading and no remainder for
            ' the printer.
            If _nuovaGestioneResi = False Then
                totBuoniPasto = _matriceConti(_idCA).totaleBuoni
            End If

            If totBuoniPasto > 0 Then
                ' The amount left over after spreading the vouchers is passed to the printer
                ' routine below.
                resiBuoniPasto = VentilazioneBuoniPastoSuArticoliNonEsenti(CType(totBuoniPasto, Decimal))
            End If


            'Controllo se ho già una connessione aperta..altrimenti la apro.
            If IsNothing(ConnectionLocal) Then
                ' ConnectionLocal is still Nothing at this point, so each call opens its own new
                ' connection.
                ConnectionLocal = New System.Data.SqlClient.SqlConnection
            End If

            ConnectionLocal.ConnectionString = GestioneDB.getStringConnection(Applicativo.Magazzino)
            ConnectionLocal.Open()
            'Apro una tran per la gestione dell'inserimento delle transazione
            Tran = ConnectionLocal.BeginTransaction(IsolationLevel.ReadCommitted)

            ' NEW Comando per inserire i dati della chiusura del conto.
            Com = ConnectionLocal.CreateCommand()
            ' SqlClient requires a command on a connection with an open transaction to be enlisted
            ' in it, or the command fails.
            Com.Transaction = Tran
            With Com
                'Chiamo la SP
                .CommandText = "SP_NEWCHIUSURASCONTRINO_INSERT_SCONTRINO"
                .CommandType = CommandType.StoredProcedure
            End With

            ' Parameters
            AddParameter(Com, "@nuovoCodiceScontrino", ParameterDirection.Input, documentCode, SqlDbType.NChar, 16)
            AddParameter(Com, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            AddParameter(Com, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            AddParameter(Com, "@idConto", ParameterDirection.Input, _idCA, SqlDbType.BigInt, 0)
            AddParameter(Com, "@codOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)
            AddParameter(Com, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            AddParameter(Com, "@descrizione", ParameterDirection.Input, msg, SqlDbType.NVarChar, 100)
            AddParameter(Com, "@codTurno", ParameterDirection.Input, _codTurnoOpzionato, SqlDbType.NChar, 16)
            AddParameter(Com, "@codDocumento", ParameterDirection.Input, codDocumento, SqlDbType.NChar, 16)
            AddParameter(Com, "@codPagamento", ParameterDirection.Input, codPagamento, SqlDbType.NChar, 16)
            AddParameter(Com, "@partitaIva", ParameterDirection.Input, _txtPiva.Text, SqlDbType.NChar, 11)
            AddParameter(Com, "@codiceFiscale", ParameterDirection.Input, _txtCodFisc.Text, SqlDbType.NChar, 16)
            AddParameter(Com, "@codCliente", ParameterDirection.Input, _entCliente, SqlDbType.NChar, 16)
            AddParameter(Com, "@isReso", ParameterDirection.Input, _nuovaGestioneResi, SqlDbType.Bit, 0)
            ' Amounts use 4 decimals when price precision is on, otherwise 2.
            Dim decimali As Integer = IIf(_VG_PRECISIONEPREZZI_Attivo, 4, 2)
            AddParameter(Com, "@decimali", ParameterDirection.Input, decimali, SqlDbType.TinyInt, 0)
            Dim _tavoliPermanenti As Boolean = _VG_MAPPA_TAVOLIPERMANENTI
            AddParameter(Com, "@tavoliPermanenti", ParameterDirection.Input, _tavoliPermanenti, SqlDbType.Bit, 0)

            Com.ExecuteNonQuery()

            ' se ci sono buoni pasto inserisco il documento nella tabella scontrini buoni pasto
            If CheckIsPresentBuoniPasto() And _nuovaGestioneResi = False Then
                ' The same command object is reused, so the meal voucher rows join the same
                ' transaction as the receipt.
                InsertIntoScontriniBuoniPasto(Com, documentCode)
            End If

            Tran.Commit()
            ' Clearing Tran after commit keeps the Catch from rolling back when a later step, such
            ' as printing or the fidelity movement, fails.
            Tran = Nothing
            'Controllo la connessione e se aperta la chiudo
            CheckConnection(ConnectionLocal)
            ' For returns, the last-sale record, printing and display are skipped; the bill is
            ' still reset.
            If Not _nuovaGestioneResi Then
                ' SCRIVO L'ULTIMA VENDITA EFFETTUATA, AGGIORNO IL VALORE ARTICOLI NUMBER E STAMPO SU REGISTRATORE
                ScriviUltimaVendita(documentCode)
                _txtArticoliNumber.Text = CaricaUltimaVendita()

                If documentCode <> "" Then
                    ' Printing happens only after the commit, so the database already holds the
                    ' receipt even if the printer step fails.
                    CheckDocTypeForRegistratori(docType, _idCA, _VG_UTENTE_codice, AppParameters.Postazione, resiBuoniPasto, DescResiduoBuonoPasto, _resto, _txtPiva.Text, _txtCodFisc.Text, _nonFiscaleOnDemand, _duplicazioneScontrino)

                    VisualizzaMessaggioDisplay(TOTCONTO, _matriceConti(_idCA).restoConto, True)
                End If
            End If

            'RESET DEL CONTO ACTUALE
            ' condizione da rivedere attendibilità al 65%
            Select Case _idCA
                ' Bills 5001 to 7000 are reset with the negation of the permanent-tables setting.
                ' Every other bill is reset with True.
                Case 5001 To 7000
                    ResetContoAttivo(Not (_VG_MAPPA_TAVOLIPERMANENTI))
                Case Else
                    ResetContoAttivo(True)
            End Select

            If _codiceFidelityPassata <> "" And _okCardForSell = True Then
                ' The movement is posted after the commit with the amount in Resto. Result codes 0
                ' and 5 are accepted, and any other code is shown as an error.
                Dim CodiceMovimentazione As Integer = movimentoFidelity(_codiceFidelityPassata, Resto, True, 3, documentCode, False)
                If (CodiceMovimentazione <> 0) And (CodiceMovimentazione <> 5) Then MSG_ERR(codificaErroreMovimentoFidelity(CodiceMovimentazione), True)
                If _stampaFidelity = True Then InviaStampaDatiFidelity(AppParameters.Postazione, _denominazioneClienteFidelity, _barcodeFidelity, _unitaFidelity, _tipologiaFidelity, _residuoFidelity, Resto)
                If _IDimprontaAssociataFidelity <> 0 Then movimentoConImpronta(_IDimprontaAssociataFidelity, Resto)
            End If

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            If Not IsNothing(Tran) Then
                ' Rollback runs only while the transaction is still pending. The connection is
                ' then destroyed and the error is rethrown to the caller's handler.
                Tran.Rollback()
            End If

            DestroyConnection(ConnectionLocal)
            Throw ex
        End Try
        ' The cursor goes back to normal only when this point is reached.
        Cursor.Current = Cursors.Default
    End Sub

#End Region

End Class
