' Loads the active bill from the database into the receipt grid, computes its total with the total
' and customer variations, and reacts to events that other stations write to a SQL event table. A
' timer tick calls VerificaEventiSQL, which reads events newer than _ultimoIDEVENTO for this
' station and dispatches each one by its type code. Many event types briefly make the event's bill
' active through CaricaDatiContoAttivo and then restore the previous one. AGGIORNA refreshes the
' visible frame by calling FillConto, which rebuilds _tbScontrino and TOTCONTO, and then subtracts
' the vouchers. The state these methods share is _idCA, which indexes _matriceConti, together with
' TOTCONTO and the price-list and bill radio buttons.
Imports System.Data.SqlClient
Imports System.Drawing.Color
Imports LibreriaRegistratori
Imports ElriTor
Imports ElriTor.GestioneDB
Imports ElriTor.GestioneErrori
Imports ElriTor.GestioneMatematica
Imports ElriTor.GUARDIAN
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.UtilitiesGestioneConto
Imports ElriTor.VisualizzazioneMessaggi
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Imports ExcelEngine.Write


Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

#Region "Method"

    ''' <summary>
    ''' Carica testi....
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaTesti()

        Try
            With Me
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub

    ''' <summary>
    '''  Aggiorna il frame attivo!
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AGGIORNA()
        ' Until global initialization has completed the refresh does nothing and returns silently,
        ' including when VerificaEventiSQL triggers it.
        If Not _VG_inizializzazioneAvvenuta Then Exit Sub
        Try
            AggiornaTextBoxConto()
            _txtCodOperatore.Text = _VG_UTENTE_nome

            GETImpostazioniUtentePostazione(Imp)

            ' Exactly one of the two customer pictures is visible, depending on whether this
            ' station is attached; the article pictures below follow _trigger_DISASTERMODE in the
            ' same way.
            Dim cliCollegato As Boolean = GestioneDBSecondario.getAttachState(AppParameters.Postazione)
            _picCliente_OFF.Visible = Not cliCollegato
            _picCliente_ON.Visible = cliCollegato


            _picArticolo_OFF.Visible = Not _trigger_DISASTERMODE
            _picArticolo_ON.Visible = _trigger_DISASTERMODE


            ' FillConto rebuilds TOTCONTO from scratch, variations included, so the vouchers must
            ' be subtracted after it. Example: a bill total of 30.00 with 5.00 of vouchers leaves
            ' TOTCONTO at 25.00. Calling FillConto again afterwards would lose the deduction.
            FillConto(_idCA, False)
            _matriceConti(CInt(_idCA)).totaleBuoni = GetBuoniConto(CInt(_idCA))
            TOTCONTO = TOTCONTO - _matriceConti(CInt(_idCA)).totaleBuoni

            FirstRowSelected()
            REFOCUS(Nothing, Nothing)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

#End Region

#Region " Class BTN Click on Tabella "

    ''' <summary>
    ''' Reads the bill rows through SP_LEGGI_CONTO, fills the grid, counts pieces, and recomputes
    ''' TOTCONTO and the variations stored in _matriceConti at index _idCA. The results are stored
    ''' there even though the rows come from id. isU88pat is only passed on to
    ''' ControlloVariazioneSuTotaleConto.
    ''' </summary>
    Private Sub FillConto(ByVal id As Long, Optional ByVal isU88pat As Boolean = False)
        Dim ConnectionDB_DT As New SqlConnection
        Dim reader As SqlDataReader = Nothing
        Try
            ' Grid and total are reset so that every call rebuilds them completely rather than
            ' adding to the previous load.
            _tbScontrino.Rows.Clear()
            ' A piece count left from the previous load is cleared. The last sale, shown here after
            ' a close (CaricaUltimaVendita), stays while the bill is empty.
            If _txtArticoliNumber.Text.EndsWith(" PEZZO") Or _txtArticoliNumber.Text.EndsWith(" PEZZI") Then _txtArticoliNumber.Text = ""
            TOTCONTO = 0
            Dim Prodotto As ProdottoScontrino
            Dim campi() As Object
            Dim quantitaPRODOTTI As Decimal = 0


            'CONNESSIONE
            ConnectionDB_DT.ConnectionString = getStringConnection
            ConnectionDB_DT.Open()


            ' par(3) is an output that receives the customer code linked to the bill. Its value is
            ' read only after the reader is closed, because ADO.NET fills output parameters only
            ' at that point.
            Dim par(3) As SqlParameter
            par(0) = GetPar__IN("@idConto", id, SqlDbType.BigInt)
            par(1) = GetPar__IN("@codOperatore", _VG_UTENTE_codice, SqlDbType.NChar, 16)
            par(2) = GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            par(3) = GetPar_OUT("@codCliente", "", SqlDbType.NChar, 16)

            FillReaderBySPInTransazione(ConnectionDB_DT, Nothing, "SP_LEGGI_CONTO", par, reader)

            ' The buffer holds 15 columns (0 to 14). Column 0 is used only to detect empty rows;
            ' columns 1 to 8 and 12 to 14 fill the product.
            ReDim campi(14)

            While reader.Read
                reader.GetValues(campi)
                ' Rows whose first column is empty are skipped entirely: they do not appear in the
                ' grid, the total or the piece count.
                If IsNothing(campi(0)) OrElse campi(0).ToString = "" Then
                    ' RIga vuota....
                Else
                    Prodotto = New ProdottoScontrino
                    Prodotto.Codice = campi(1).ToString
                    Prodotto.Giacenza = campi(2).ToString
                    Prodotto.Descrizione = campi(3).ToString
                    Prodotto.Confezione = campi(4).ToString
                    Prodotto.Quantita = CType(campi(5).ToString, Decimal)
                    Prodotto.Euro = CType(campi(6).ToString, Decimal)
                    Prodotto.Var = CType(campi(7).ToString, Decimal)
                    Prodotto.IsRalretor = CType(campi(8).ToString, Boolean)
                    Prodotto.IDRiga = CType(campi(12).ToString, Long)
                    Prodotto.CodiceListino = IIf(IsDBNull(campi(13)), "", campi(13).ToString)

                    If _VG_PRECISIONEPREZZI_Attivo Then
                        ' Each row adds quantity times unit price, rounded with stdRND4 when price
                        ' precision is active and with stdRND otherwise, plus the row variation.
                        ' Example: quantity 2, price 1.35 and variation -0.20 give 2.70 - 0.20 =
                        ' 2.50.
                        TOTCONTO = TOTCONTO + GestioneMatematica.stdRND4(Decimal.Parse(campi(5)) * Decimal.Parse(campi(6))) + Decimal.Parse(campi(7))
                    Else
                        TOTCONTO = TOTCONTO + GestioneMatematica.stdRND(Decimal.Parse(campi(5)) * Decimal.Parse(campi(6))) + Decimal.Parse(campi(7))
                    End If

                    Dim quantitaFISSA As Boolean = campi(14)

                    AddRigaDTScontrino(Prodotto, quantitaFISSA)

                    ' Only rows with a positive quantity are counted as pieces, and a
                    ' fixed-quantity row counts as one piece whatever its quantity. Example: a
                    ' normal row of 3, a fixed row of 0.5 and a row of -1 count as 4.
                    If Prodotto.Quantita > 0 Then
                        If quantitaFISSA = True Then
                            quantitaPRODOTTI += 1
                        Else
                            quantitaPRODOTTI += Prodotto.Quantita
                        End If
                    End If

                    ' The label is rewritten after each row, so it ends with the final count. 1
                    ' uses the singular form. The conversion to Double drops trailing decimal
                    ' zeros, so 3.000 is shown as 3. If no row is read, the label keeps what the
                    ' clearing at the top left behind.
                    Select Case quantitaPRODOTTI
                        Case Is <= 0 : _txtArticoliNumber.Text = ""
                        Case 1 : _txtArticoliNumber.Text = " 1 PEZZO"
                        Case Else : _txtArticoliNumber.Text = " " & Convert.ToDouble(quantitaPRODOTTI) & " PEZZI"
                    End Select
                End If
            End While

            reader.Close()
            ' The customer code returned by the procedure becomes the current customer; when the
            ' value is Nothing, the parameterless overload is used instead.
            If Not IsNothing(par(3).Value) Then
                SetClienteCorrente(par(3).Value)
            Else
                SetClienteCorrente()
            End If

            reader.Dispose()

            ' The undiscounted total is stored before any variation is added to TOTCONTO.
            _matriceConti(CInt(_idCA)).TOTALENonScontato = TOTCONTO


            ' A nonzero total variation is checked again against the new total. If the check
            ' rejects it, the variation is zeroed and message 09050524 is shown.
            If _matriceConti(CInt(_idCA)).VARSUTOTAssoluta <> 0 Then ' Se var a Conto>0 devo Controllare
                If ControlloVariazioneSuTotaleConto(TOTCONTO, _idCA, _matriceConti(CInt(_idCA)).VARSUTOTAssoluta, False, False) = False Then
                    ' Sarà resettata quando verrà effttuato il ricalcolo (che la considera cmq 0)
                    _matriceConti(CInt(_idCA)).VARSUTOTAssoluta = 0
                    MSG_INFO(_DG("09050524"))
                End If
            End If

            ' prendo la % ASSOLTUTA di VariazioneCliente
            Dim newVariazioneClientePercentuale As Decimal = 0
            Dim newCodiceFidelityCliente As String = ""
            ' The customer variation is computed on the total plus the total variation. Example:
            ' TOTCONTO 100 with a total variation of -10 is evaluated on 90.
            _entClienteCorrente.CalcolaVariazioneClienteSuValore(TOTCONTO + _matriceConti(CInt(_idCA)).VARSUTOTAssoluta, newVariazioneClientePercentuale, newCodiceFidelityCliente)

            ' The customer variation is handled only when it is nonzero and no fidelity code has
            ' been passed. Both branches check the total variation plus the new customer
            ' variation. If it was already applied, a rejection clears it and shows message
            ' 09050525. If it was not yet applied, the check runs with its last argument True, and
            ' if it passes the variation is marked as applied.
            If newVariazioneClientePercentuale <> 0 And _codiceFidelityPassata = "" Then
                ' Sto usando Funzionalità Fidelity?
                '    SI -in pagamento
                '    NO -in ina5

                If _matriceConti(CInt(_idCA)).VARCLIApplicata Then
                    If ControlloVariazioneSuTotaleConto(TOTCONTO, _idCA, _matriceConti(CInt(_idCA)).VARSUTOTAssoluta + newVariazioneClientePercentuale, isU88pat, False) = False Then
                        ' Sarà resettata quando verrà effttuato il ricalcolo (che la considera cmq 0)
                        _matriceConti(CInt(_idCA)).VARCLIAssoluta = 0
                        _matriceConti(CInt(_idCA)).VARCLIApplicata = False

                        MSG_INFO(_DG("09050525"))
                    Else
                        _matriceConti(CInt(_idCA)).VARCLIAssoluta = newVariazioneClientePercentuale
                    End If
                Else
                    If ControlloVariazioneSuTotaleConto(TOTCONTO, _idCA, _matriceConti(CInt(_idCA)).VARSUTOTAssoluta + newVariazioneClientePercentuale, isU88pat, True) = False Then
                        ' Sarà resettata quando verrà effttuato il ricalcolo (che la considera cmq 0)
                        _matriceConti(CInt(_idCA)).VARCLIAssoluta = 0
                        _matriceConti(CInt(_idCA)).VARCLIApplicata = False
                    Else
                        _matriceConti(CInt(_idCA)).VARCLIAssoluta = newVariazioneClientePercentuale
                        _matriceConti(CInt(_idCA)).VARCLIApplicata = True
                    End If
                End If
            Else ' Se Non ho variazione rendo inapplicabile il
                ' With no customer variation the amount is cleared. However, when a fidelity code
                ' was passed and a total variation exists, the flag is still set, so the customer
                ' field turns yellow while VARCLIAssoluta stays 0.
                _matriceConti(CInt(_idCA)).VARCLIAssoluta = 0
                _matriceConti(CInt(_idCA)).VARCLIApplicata = False

                If _codiceFidelityPassata <> "" And _matriceConti(CInt(_idCA)).VARSUTOTAssoluta <> 0 Then
                    _matriceConti(CInt(_idCA)).VARCLIApplicata = True
                End If

            End If


            ' Yellow on black text marks an applied customer variation; otherwise the field is
            ' blue with white text.
            _txtCodCliente.BackColor = IIf(_matriceConti(CInt(_idCA)).VARCLIApplicata, Color.Yellow, Color.Blue)
            _txtCodCliente.ForeColor = IIf(_matriceConti(CInt(_idCA)).VARCLIApplicata, Color.Black, Color.White)

            ' The final total is the undiscounted total plus both variations. Example: 100 + (-10)
            ' + (-4.5) = 85.5.
            TOTCONTO = TOTCONTO + (_matriceConti(CInt(_idCA)).VARSUTOTAssoluta + _matriceConti(CInt(_idCA)).VARCLIAssoluta)

            FirstRowSelected()
            REFOCUS(Nothing, Nothing)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            ' Both connections are released in Finally, so they are closed even when reading or
            ' validation throws.
            DestroyConnection(_conn)
            DestroyConnection(ConnectionDB_DT)
        End Try

    End Sub

#End Region

#Region "PALMARE"

    ''' <summary>
    ''' Each tick polls the event table once; errors are reported and the next tick polls again.
    ''' </summary>
    Private Sub _timerAggiorna_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _timerAggiorna.Tick
        Try
            VerificaEventiSQL()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))

        End Try
    End Sub

    Private Sub VerificaEventiSQL()

        Try
            ' The last processed event ID is passed to the procedure as @lastID, together with
            ' this station's code.
            Dim tbEventi As DataTable = Get_DT_Eventi(AppParameters.Postazione)

            If Not IsNothing(tbEventi) Then
                For Each r As DataRow In tbEventi.Rows
                    ' Columns as used here: r(0) is the event ID, r(2) the type, r(3) the bill or
                    ' row ID, r(4) and r(5) extra values, r(6) a quantity for type 5, and r(7) the
                    ' operator code.
                    Select Case Integer.Parse(r(2))
                        Case 1 ' CAMBIO_CONTIENE_PRODOTTI
                            ' A content change refreshes the display only when the control is
                            ' visible and the event concerns the active bill.
                            If Me.Visible Then
                                If Long.Parse(r(3)) = _idCA Then
                                    AGGIORNA()

                                End If
                            End If

                        Case 2 ' INVIOCOMANDE

                            InviaStampaComande(Long.Parse(r(3)), GetDescriptionOperatore(r(7).ToString))

                        Case 3 ' QUANTITA_MODIFICATA

                            Dim quantita As Decimal = 0
                            Dim codiceSetReparto As String = ""
                            Dim codiceProdotto As String = ""
                            Dim progressivoRiga As Long = -1

                            ' Types 3 and 4 read the current quantity, set or department, product
                            ' and row number of the row again. A message is printed only when the
                            ' quantity is still positive.
                            GetQuantitaComanda_byRiga(Long.Parse(r(3)), quantita, codiceSetReparto, codiceProdotto, progressivoRiga)

                            If quantita > 0 Then
                                STAMPA_MSG_USCITA_CAMBIATA( _
                                          GetDescrizioneVisualizzata(codiceProdotto), _
                                          codiceSetReparto, _
                                          quantita, _
                                          progressivoRiga, _
                                          Mid(r(4).ToString, 1, 1), _
                                          Mid(r(5).ToString, 1, 1), _
                                          GetDescriptionOperatore(r(7).ToString))
                            End If

                        Case 4 ' DESCRIZIONE_IMP_MODIFICATA

                            Dim quantita As Decimal = 0
                            Dim codiceSetReparto As String = ""
                            Dim codiceProdotto As String = ""
                            Dim progressivoRiga As Long = -1

                            GetQuantitaComanda_byRiga(Long.Parse(r(3)), quantita, codiceSetReparto, codiceProdotto, progressivoRiga)

                            If quantita > 0 Then
                                STAMPA_MSG_DESCRIZIONE_CAMBIATA( _
                                        GetDescrizioneVisualizzata(r(4).ToString), _
                                        GetDescrizioneVisualizzata(r(5).ToString), _
                                        codiceSetReparto, _
                                        quantita, _
                                        progressivoRiga, _
                                        GetDescriptionOperatore(r(7).ToString))
                            End If


                        Case 5 ' PRODOTTO_ELIMINATO

                            STAMPA_MSG_PRODOTTO_ELIMINATO( _
                                   GetDescrizioneVisualizzata(r(4).ToString), _
                                   r(5).ToString, _
                                   Decimal.Parse(r(6)), _
                                   Long.Parse(r(3)), _
                                   GetDescriptionOperatore(r(7).ToString))

                        Case 6 ' RESET_STAMPE

                            ' The print state is reset before the orders are sent again, so the
                            ' resend starts from the reset state.
                            RESET_STAMPA_COMANDE(Long.Parse(r(3)), AppParameters.Postazione)

                            InviaStampaComande(Long.Parse(r(3)), GetDescriptionOperatore(r(7).ToString))

                        Case 7 ' CHIUSURACONTO
                            ' The event's bill is made active so the closing works on it. Finally
                            ' restores the previous active bill even when the closing throws.
                            Dim cacheCA As Long = _idCA

                            Try
                                CaricaDatiContoAttivo(Long.Parse(r(3)))
                                GestioneChiusuraDelContoPALMARE()
                            Finally
                                CaricaDatiContoAttivo(cacheCA)
                            End Try


                        Case 8 ' PRECONTO
                            ' Memorizzo ESEGUITO PRECONTO ( Spengo VoceMEnù PRECONTO se ESEGUITO)

                            InviaStampaProspetto(Long.Parse(r(3)), GetDescriptionOperatore(r(7).ToString))
                            ' The pre-bill is recorded as issued only after its printout has been
                            ' sent.
                            MemorizzaStampaPrecontoAvvenuta(Long.Parse(r(3)))

                        Case 9 ' CONCLUDI_PRENOTAZIONE
                            Concludi_Prenotazione( _
                                    AppParameters.Radice.ToUpper, _
                                    AppParameters.Azienda.ToUpper, _
                                            Long.Parse(r(3)))


                        Case 10 ' UNISCI_TAVOLO
                            Dim cacheCA As Long = _idCA

                            ' The previously active bill is reloaded after the remote operation,
                            ' but only when that operation returns normally, since there is no
                            ' Finally here.
                            UnisciTavolo_REMOTA(Long.Parse(r(3)), Long.Parse(r(4)))
                            CaricaDatiContoAttivo(cacheCA)

                        Case 11 ' SPOSTA_TAVOLO
                            Dim cacheCA As Long = _idCA

                            SpostaTavolo_REMOTA(Long.Parse(r(3)), Long.Parse(r(4)))
                            CaricaDatiContoAttivo(cacheCA)


                        Case 12 ' CAMBIO_MENUFISSO
                            Dim cacheCA As Long = _idCA

                            Try
                                CaricaDatiContoAttivo(Long.Parse(r(3)))
                                ' As with closing, the fixed menu is applied while the event's
                                ' bill is active, and Finally restores the previous one.
                                CTRLREMOTO_ApplicaMenuFISSO(r(4))
                            Finally
                                CaricaDatiContoAttivo(cacheCA)
                            End Try

                    End Select

                    ' The watermark advances after each handled event. If an event throws, the
                    ' loop exits before this line, so that event is not recorded while earlier
                    ' events in the batch are.
                    _ultimoIDEVENTO = Long.Parse(r(0))

                Next

            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' Reads the operator description through an output parameter and returns an empty string when
    ''' it is DBNull. On an exception the error is shown and the function returns Nothing, the
    ''' default value for String.
    ''' </summary>
    Private Function GetDescriptionOperatore(ByVal codOperatore As String) As String
        Dim cmd As SqlCommand = Nothing
        Dim Conn_Locale As New SqlConnection

        cmd = Nothing
        Dim findParam As SqlParameter = Nothing
        Try
            If IsNothing(Conn_Locale) Then
                Conn_Locale = New SqlConnection
            End If
            Conn_Locale.ConnectionString = GestioneDB.getStringConnection()

            Conn_Locale.Open()

            cmd = Conn_Locale.CreateCommand
            With cmd
                .CommandText = "SP_DESCRIZIONEOPERATORE_FROM_CODE"
                .CommandType = CommandType.StoredProcedure
            End With

            AddParameter(cmd, "@code", ParameterDirection.Input, codOperatore, SqlDbType.NChar, 16)
            findParam = AddParameter(cmd, "@descrizione", ParameterDirection.Output, "", SqlDbType.VarChar, 100)

            cmd.ExecuteNonQuery()
            ' DBNull is detected by comparing the runtime type name, because an output parameter
            ' with no value comes back as DBNull.Value.
            If findParam.Value.GetType.ToString.Equals("System.DBNull") Then
                Return ""
            Else
                Return findParam.Value
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            OLD_FUNCTION.CheckConnection(Conn_Locale)
        End Try
    End Function


    ''' <summary>
    ''' Deletes the row of PRECONTIEMESSI_CONTI for this bill and station code, then inserts it
    ''' again with the value 1, so repeated calls leave one row. The station code is COMM followed
    ''' by the ID padded to six digits; for example, 42 becomes COMM000042.
    ''' </summary>
    Private Sub MemorizzaStampaPrecontoAvvenuta(ByVal ID As Long)
        Dim cmd As SqlCommand = Nothing
        Dim Conn_Locale As New SqlConnection

        cmd = Nothing
        Try
            If IsNothing(Conn_Locale) Then
                Conn_Locale = New SqlConnection
            End If
            Conn_Locale.ConnectionString = GestioneDB.getStringConnection()

            Conn_Locale.Open()

            cmd = Conn_Locale.CreateCommand

            Dim CODICEPOSTAZIONE As String = "COMM" & Format(ID, "000000")
            With cmd
                .CommandText = "DELETE PRECONTIEMESSI_CONTI WHERE ID = " & ID.ToString & " AND CODPOSTAZIONE = '" & CODICEPOSTAZIONE & "';" & _
                                .CommandText & "INSERT INTO PRECONTIEMESSI_CONTI VALUES(" & ID.ToString & ",'" & CODICEPOSTAZIONE & "',1);"
                .CommandType = CommandType.Text
            End With


            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            DestroyConnection(Conn_Locale)
        End Try
    End Sub

    ''' <summary>
    ''' On failure the error is shown and the empty EVENTI table is still returned, never Nothing,
    ''' so the caller's loop runs zero times.
    ''' </summary>
    Private Function Get_DT_Eventi(ByVal codicePostazione As String) As DataTable
        Dim DT_Eventi As New DataTable("EVENTI")

        Dim sqlConnection1 As New SqlConnection

        Try
            ' Imposto la connessione al Database
            sqlConnection1.ConnectionString = getStringConnection()
            ' Apro la connessione
            sqlConnection1.Open()
            Dim par(1) As SqlParameter
            par(0) = GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            par(1) = GetPar__IN("@lastID", _ultimoIDEVENTO, SqlDbType.BigInt)
            FillDataTableBySPInTransazione(sqlConnection1, Nothing, "SP_EVENTI_SQL_SELECT", par, DT_Eventi)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            ' comunque la connessione viene chiusa
            DestroyConnection(sqlConnection1)
        End Try
        Return DT_Eventi
    End Function

#End Region


#Region "LISTINI & CONTI EVENTI CLICK"

    Private Sub _rdbListino_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles _rdbListino01.Click, _rdbListino02.Click, _rdbListino03.Click, _rdbListino04.Click, _rdbListino05.Click
        ' The KIOSK version cannot change price lists; it shows an information message and stops
        ' before any change is made.
        If _Versione = Versioni.KIOSK Then
            MSG_INFO(FUNZIONALITA_NON_PRESENTE)
            Exit Sub
        End If
        Try
            Dim NomeRadioButton As String = CType(sender, Windows.Forms.Control).Name
            ' Each button sets its code, L1 to L5, and then checks only that button.
            Select Case NomeRadioButton
                Case "_rdbListino01"
                    _codListinoOpzionato = "L1"
                    evidenziaListinoSelezionato(1)
                Case "_rdbListino02"
                    _codListinoOpzionato = "L2"
                    evidenziaListinoSelezionato(2)
                Case "_rdbListino03"
                    _codListinoOpzionato = "L3"
                    evidenziaListinoSelezionato(3)
                Case "_rdbListino04"
                    _codListinoOpzionato = "L4"
                    evidenziaListinoSelezionato(4)
                Case "_rdbListino05"
                    _codListinoOpzionato = "L5"
                    evidenziaListinoSelezionato(5)
            End Select
            REFOCUS(Nothing, Nothing)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Exactly one button is checked for a value from 1 to 5; any other value unchecks all five.
    ''' </summary>
    Private Sub evidenziaListinoSelezionato(ByVal listino As Integer)
        Try
            _rdbListino01.Checked = IIf(listino = 1, True, False)
            _rdbListino02.Checked = IIf(listino = 2, True, False)
            _rdbListino03.Checked = IIf(listino = 3, True, False)
            _rdbListino04.Checked = IIf(listino = 4, True, False)
            _rdbListino05.Checked = IIf(listino = 5, True, False)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

#Region "Eventi splittati"
    Private Sub _rdbConto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rdbConto01.Click, _rdbConto02.Click, _rdbContoXX.Click
        ' Bill buttons are ignored while split mode is active.
        If _MODESPLIT Then Exit Sub
        Try
            Dim NomeRadioButton As String = CType(sender, Windows.Forms.Control).Name
            Select Case NomeRadioButton
                Case "_rdbConto01"
                    'Carica Misuratore per Comanda C1
                    If _idCA <> 1 Then
                        _idCA = 1
                        CaricaDatiContoAttivo((_idCA))
                    End If

                Case "_rdbConto02"
                    'Carica Misuratore per Comanda C2
                    If _idCA <> 2 Then
                        _idCA = 2
                        CaricaDatiContoAttivo((_idCA))

                    End If
                Case "_rdbContoXX"
                    ' Other bills are chosen in a modal dialog that receives _idCA minus two; for
                    ' example, active bill 5 is passed as 3. The dialog is released once it
                    ' closes.
                    If _Mod_BAR = True Or _Mod_RISTORANTE = True Or _Mod_IXNEDOR = True Then
                        _formSelezioneContoDinamica = New B010_SelezioneConto(Nothing, Nothing, 0, 0)
                        With _formSelezioneContoDinamica
                            .idContoCorrente = _idCA - 2
                            .ShowDialog(Me.ParentForm)
                        End With
                        _formSelezioneContoDinamica = Nothing
                    Else
                        MSG_INFO(FUNZIONALITA_NON_PRESENTE)
                    End If
            End Select

            Me.REFOCUS(Nothing, Nothing)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
#End Region

#End Region

End Class
