' Handles the till's product entry box and per-line or whole-bill price variations on the current
' receipt. Pressing Enter in the code box is the single entry point: bill-closing codes (TOT…),
' fidelity cards and badges, product codes (leading space) and barcodes all branch from the key
' handler, and the remote-add and price-in-barcode routines work by filling the box and simulating
' Enter. Variations read the grid's current row from _tbScontrino, take an amount from the numeric
' keypad dialog through the shared _buffer…Tastierino fields, validate it and then either call a
' stored procedure or change _matriceConti(_idCA). Every change ends with FillConto(_idCA, False)
' so the displayed bill is rebuilt from the stored state.
Imports System.Data.SqlClient
Imports LibreriaRegistratori
Imports System.Drawing.Printing
Imports System.Drawing.Printing.PrinterSettings
Imports VB = Microsoft.VisualBasic
Imports System.Data.Common
Imports CrystalDecisions.Shared
Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneDB
Imports ElriTor.GestioneErrori
Imports ElriTor.GestioneMatematica
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.UtilitiesGestioneConto
Imports ElriTor.GUARDIAN

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

#Region "Reset e Settings form"

#End Region

    ''' <summary>
    ''' Asks for a variation on the selected line or on the whole bill; sconto only picks the keypad
    ''' prompt and one keypad flag. It exits silently when the user lacks the VENDITA_SCONTO
    ''' permission or the grid is empty.
    ''' </summary>
    Private Sub VARIAZIONIProceduraCalcoloControlloInserimento(ByVal sconto As Boolean)

        Try
            'procedura di controllo incrementato x dare possibilita di fare variazioni anche senza il badge di sconto
            If Not _VG_UTENTE_permessi.VENDITA_SCONTO Then Exit Sub
            If _gridDataNEW.Rows.Count = 0 Then Exit Sub

            rimuoviFidelity()

            Dim rows As DataRowCollection = _tbScontrino.Rows
            ' Indexes _tbScontrino with the grid's current row index, so the grid rows must be in
            ' the same order as the table rows.
            Dim currentRow As Integer = _gridDataNEW.CurrentRow.Index()
            Dim idRiga As Long = CType(rows(currentRow)("IDRIGA"), Long)
            Dim codiceProdotto As String = CType(rows(currentRow)("CODARTICOLO"), String)
            Dim variazioneProdottoCorrente As Decimal = CType(rows(currentRow)("VAR"), Decimal)
            ' The line total includes any variation already applied, e.g. EURO 2.50, QUANTITA 3,
            ' VAR -1 gives 2.50*3-1 = 6.50.
            Dim totaleRiga As Decimal = ((Decimal.Parse(CStr(rows(currentRow)("EURO")))) * (Decimal.Parse(CStr(rows(currentRow)("QUANTITA"))))) + (Decimal.Parse(CStr(rows(currentRow)("VAR"))))

            '*******************************************************
            _bufferTastierino = 0
            ' The buffers are cleared before the dialog opens, so a dialog closed without writing
            ' them leaves 0/False and the check after the dialog exits.
            _bufferInPercentualeTastierino = False
            _bufferSuSingoloTastierino = False
            _bufferAnnulloTastierino = False
            '*******************************************************

            Dim precisionePrezzoVariazione As Integer = 2
            ' Variation amounts get 4 decimals when high price precision is active, otherwise 2.
            If _VG_PRECISIONEPREZZI_Attivo Then precisionePrezzoVariazione = 4
            If sconto Then
                ' The two keypad calls differ only in the prompt text key and the eighth argument
                ' (True here, False below).
                _tastNum = New TastierinoNumericoNEW(Me.ParentForm, _DG("09050520"), 0, False, True, True, precisionePrezzoVariazione, True, _VG_SCONTRINO_VariazioneDefaultPercentuale, 1, False, True, False)
            Else
                _tastNum = New TastierinoNumericoNEW(Me.ParentForm, _DG("09050521"), 0, False, True, True, precisionePrezzoVariazione, False, _VG_SCONTRINO_VariazioneDefaultPercentuale, 1, False, True, False)
            End If
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            ' Cancelling or confirming a zero amount changes nothing.
            If _bufferAnnulloTastierino OrElse _bufferTastierino = 0 Then Exit Sub


            ' The keypad reports whether the amount applies to the single line or to the whole
            ' bill, and whether it is a percentage.
            If _bufferSuSingoloTastierino Then

                'variazione su singolo
                'trasformo la percentuale in valore
                If _bufferInPercentualeTastierino Then

                    If _VG_PRECISIONEPREZZI_Attivo = True Then
                        ' A percentage becomes an amount of the line total, e.g. 6.50 with -10
                        ' gives 6.50*-10/100 = -0.65 before rounding.
                        _bufferTastierino = stdRND4((totaleRiga * _bufferTastierino) / 100)
                    Else
                        _bufferTastierino = stdRND((totaleRiga * _bufferTastierino) / 100)
                    End If
                End If

                'Test su quanto inserito e questo lo considero una Parziale
                'analizzo la percentuale/valore per determinare se lo sconto è troppo grande
                If Not VARIAZIONIControlloSuSingolo(totaleRiga, _bufferTastierino, codiceProdotto) Then
                    ' A rejected variation has already been explained to the user by the check, so
                    ' the routine just stops.
                    Exit Sub
                End If
                'inserimento della variazione 
                _bufferTastierino = _bufferTastierino + variazioneProdottoCorrente
                VARIAZIONIInserisciSuSingolo(idRiga, _bufferTastierino)
                'visualizzazione delle variazione su totale
                FillConto(_idCA, False)

            Else
                'trasformo la percentuale in valore
                If _bufferInPercentualeTastierino Then
                    If _VG_PRECISIONEPREZZI_Attivo = True Then
                        ' On the whole bill the percentage is taken from TOTCONTO instead of the
                        ' line total.
                        _bufferTastierino = stdRND4((TOTCONTO * _bufferTastierino) / 100)
                    Else
                        _bufferTastierino = stdRND((TOTCONTO * _bufferTastierino) / 100)
                    End If
                End If
                ' Only when the bill-total check passes is the amount added to the account's
                ' absolute total variation, so repeated variations accumulate.
                If ControlloVariazioneSuTotaleConto(TOTCONTO, _idCA, _bufferTastierino, False, True) Then
                    _matriceConti(CInt(_idCA)).VARSUTOTAssoluta += _bufferTastierino
                    FillConto(_idCA, False)
                End If

            End If

        Catch ex As Exception
            ' Errors are traced and shown to the user here rather than propagated, including those
            ' rethrown by the helper routines below.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try


    End Sub

#Region "Gestione Variazione"
    ''' <summary>
    ''' Returns True only when the variation passes both checks; each rejection shows its own
    ''' message and returns False.
    ''' </summary>
    Private Function VARIAZIONIControlloSuSingolo(ByVal totaleRiga As Decimal, ByVal variazione As Decimal, ByVal codiceProdotto As String) As Boolean
        VARIAZIONIControlloSuSingolo = False
        'controllo1 10 euro -10

        Try

            ' The line may be brought exactly to zero but not below, e.g. total 10 with -10
            ' passes, with -10.01 it is refused.
            If totaleRiga + variazione < 0 Then
                MSG_INFO(_DG("09050522"), True)
                Exit Function
            End If

            ' The exemption lookup runs first, so the database is queried even when variations on
            ' exempt items are allowed.
            If VARIAZIONIProdottoEsente(codiceProdotto) AndAlso Not _VG_vendita_variazioneArticoliEsenti Then
                MSG_INFO(_DG("09050523"), True)
                Exit Function
            End If

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            ' The exception is rethrown after tracing so the caller's handler shows it.
            Throw ex
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Asks the database, through an output bit parameter, whether the article is VAT-exempt.
    ''' </summary>
    Private Function VARIAZIONIProdottoEsente(ByVal codiceProdotto As String) As Boolean
        VARIAZIONIProdottoEsente = False

        Dim myCN2 As New SqlConnection
        Try
            myCN2.ConnectionString = getStringConnection()
            myCN2.Open()

            Dim Pars(1) As SqlParameter
            ' The article code is passed as a 16-character NChar; the output starts at 0 until the
            ' procedure sets it.
            Pars(0) = GetPar__IN("@codiceArticolo", codiceProdotto, SqlDbType.NChar, 16)
            Pars(1) = GetPar_OUT("@isEsente", 0, SqlDbType.Bit, 0)
            EseguiSPInTransazione(myCN2, Nothing, "SP_SELECT_IS_IVAESENTE_BY_CODARTICOLO", Pars, 0)
            VARIAZIONIProdottoEsente = CType(Pars(1).Value, Boolean)

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Throw ex
        Finally
            ' The connection is released in Finally both after success and after an error.
            DestroyConnection(myCN2)
        End Try
    End Function

    ''' <summary>
    ''' Writes the cumulative variation for one receipt row, identified by its IDRIGA, as a
    ''' decimal(18,9).
    ''' </summary>
    Private Sub VARIAZIONIInserisciSuSingolo(ByVal IDRiga As Long, ByVal variazione As Decimal)
        Dim myCN2 As New SqlConnection

        Try
            myCN2.ConnectionString = getStringConnection()
            myCN2.Open()

            Dim Pars(1) As SqlParameter
            Pars(0) = GetPar__IN("@IDRiga", IDRiga, SqlDbType.BigInt, 0)
            Pars(1) = GetParDecimal__IN("@variazione", variazione, 18, 9, 0)
            EseguiSPInTransazione(myCN2, Nothing, "SP_UPDATE_VARIAZIONE_RIGA", Pars, 0)

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Throw ex
        Finally
            DestroyConnection(myCN2)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Holds the article code that CallTxtCodArticoloKeyPress submits as a product code.
    ''' </summary>
    Public Property CodiceArticolo() As String
        'sviluppato per il pesoArticolo
        Get
            Return _codeItemSelected
        End Get
        Set(ByVal value As String)
            _codeItemSelected = value
        End Set
    End Property
    ''' <summary>
    ''' Exposes the entry text box that all the simulated Enter presses act on.
    ''' </summary>
    Public Property TxtCodArticolo() As TextBox

        '09019
        Get
            Return _txtCodArticolo
        End Get
        Set(ByVal value As TextBox)
            _txtCodArticolo = value
        End Set

    End Property
    ''' <summary>
    ''' Submits whatever is already in the box, as a scanner would, by sending Enter to the key
    ''' handler; blank text is ignored.
    ''' </summary>
    Public Sub CallTxtCodArticoloKeyPressForBarcode()
        Try
            If Not _txtCodArticolo.Text.Trim.Equals("") Then
                _txtCodArticolo_KeyPress(Me, New KeyPressEventArgs(CChar(ChrW(13))))
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Public Sub CallTxtCodArticoloKeyPress()
        Try
            ' The leading space makes the key handler look the text up as a product code instead
            ' of a barcode.
            _txtCodArticolo.Text = " " & _codeItemSelected
            _txtCodArticolo_KeyPress(Me, New KeyPressEventArgs(CChar(ChrW(13))))
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Adds an article by code on request from outside the control, then sets the quantity of the
    ''' row just added only when it differs from 1.
    ''' </summary>
    Public Sub AggiuntaArticoloRemotaByCodiceArticolo(ByVal codiceArticolo As String, ByVal quantitaArticolo As Decimal)
        Try
            _txtCodArticolo.Text = " " & codiceArticolo
            ' The exact-code trigger is on only for this simulated press; the handler also clears
            ' it when it finishes.
            _triggerCodiceEsatto = True
            _txtCodArticolo_KeyPress(Me, New KeyPressEventArgs(CChar(ChrW(13))))
            _triggerCodiceEsatto = False

            If Not quantitaArticolo = 1 Then
                ImpostaQuantitaArticoloCorrente(quantitaArticolo, False)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Public Sub AggiuntaArticoloRemotaByCodiceBarcode(ByVal codiceBarcode As String)
        Try
            ' No leading space, so the handler looks the text up as a barcode.
            _txtCodArticolo.Text = codiceBarcode
            _triggerCodiceEsatto = True
            _txtCodArticolo_KeyPress(Me, New KeyPressEventArgs(CChar(ChrW(13))))
            _triggerCodiceEsatto = False

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Sells a weighed or priced article whose barcode carries the price: characters 8 to 12 are
    ''' read as cents, the article is added by its code, and the quantity is set to barcode price
    ''' divided by the article's unit price.
    ''' </summary>
    Private Sub gestioneVenditaConPrezzoInBarcode(ByVal barcodePassato As String, ByVal codiceArticolo As String _
                                                  , ByVal pesoArticolo As Decimal)
        '09017


        Dim rows As DataRowCollection

        Dim currentRow As Integer
        Dim priceArticolo As Decimal
        Dim priceFromBarcode As Decimal

        Dim QtaFromBarcode As Decimal

        Dim priceStringFromBarcode As String

        ' Mid is 1-based, so this takes five characters starting at the eighth, e.g. "01250".
        priceStringFromBarcode = Mid(barcodePassato, 8, 5)
        priceFromBarcode = 0

        If Not IsNumeric(priceStringFromBarcode) Then
            MSG_INFO(_DG("09050526"), True)
            _txtCodArticolo.ResetText()
            _txtCodArticolo.Focus()
            Exit Sub
        Else
            ' The digits are cents, e.g. "01250" becomes 12.50.
            priceFromBarcode = Decimal.Parse(priceStringFromBarcode) / 100
        End If
        _txtCodArticolo.ResetText()

        ' The free-sale and department-sale flags are cleared so the added article keeps its
        ' catalogue price.
        Me.nextArticleFreeSell = False
        Me.venditaDaVenditaReparti = False
        _rigaMultipla = True
        Me.CodiceArticolo = codiceArticolo
        Me.CallTxtCodArticoloKeyPress()


        'come questo articolo ha euro zero, posso silenziosamente addebitare e poi variazionare e settare la parte intera, e la variazione
        'Determino la quantita

        currentRow = _gridDataNEW.CurrentRow.Index()
        rows = _tbScontrino.Rows
        priceArticolo = Decimal.Parse(rows(currentRow)("EURO").ToString)

        ' A zero unit price cannot give a quantity, so the sale stops with a message.
        If priceArticolo = 0 Then
            MSG_INFO(_DG("09050527"), True)
            _txtCodArticolo.ResetText()
            _txtCodArticolo.Focus()
            Exit Sub
        End If

        ' E.g. barcode price 12.50 with unit price 5.00 gives quantity 2.5.
        QtaFromBarcode = priceFromBarcode / priceArticolo

        If Not QtaFromBarcode = 1 Then
            ImpostaQuantitaArticoloCorrente(QtaFromBarcode, False)
        End If

    End Sub

    ''' <summary>
    ''' Runs on every key but acts only on Enter with non-empty text. Special codes are tested in
    ''' order (TOT, fidelity badge, 9 or 19 character payment/fidelity codes) and each of those
    ''' branches clears the box and returns; anything else is looked up as a product and written to
    ''' the bill.
    ''' </summary>
    Private Sub _txtCodArticolo_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _txtCodArticolo.KeyPress

        Dim myProdotto As ProdottoScontrino

        rimuoviFidelity()

        ''READER BARCODE
        'prima di tutto guardo se viene premuto invio che deve essere TASTO INVIO del barcode
        Try

            ' Both conditions are evaluated because Or does not short-circuit; either one ends
            ' processing.
            If Not e.KeyChar = Microsoft.VisualBasic.Chr(13) Or _txtCodArticolo.Text = "" Then Exit Sub

            ' Marking the key handled keeps the Enter character out of the text box.
            e.Handled = True

            ' The expired-services message is informational only; processing continues.
            If _HandycapProgramma Then
                MSG_INFO(SERVIZI_SCADUTI, True)
            End If

            '09002

            'controlli che se contengono anche lettere non è un badge


            If Len(_txtCodArticolo.Text) > 2 AndAlso Mid(_txtCodArticolo.Text, 1, 3).ToUpper = "TOT" Then

                ' Exactly "TOT" closes the bill normally; "TOT" followed by more text closes it
                ' with the user named by the rest, e.g. "TOTAB" passes "AB", except while SafePay
                ' is active.
                If Len(_txtCodArticolo.Text) = 3 Then
                    GestioneChiusuraDelConto(False)
                    _txtCodArticolo.Text = ""
                    Exit Sub
                Else
                    If Not _VG_SafePay_state Then
                        ProceduraChiusuraContoConUnAltroUtente(Mid(_txtCodArticolo.Text, 4).ToUpper)
                    End If
                    _txtCodArticolo.Text = ""
                    Exit Sub
                End If

            Else


                ' A 13-character badge starting with 43000000 is replaced by its fidelity barcode;
                ' an empty result means no fidelity is linked.
                If _VG_CALDEVIA_FIDELITY_Attiva AndAlso Len(_txtCodArticolo.Text) = 13 AndAlso Mid(_txtCodArticolo.Text, 1, 8).ToUpper = "43000000" Then


                    _txtCodArticolo.Text = BarcodeFidelityByBadge(_txtCodArticolo.Text.ToUpper)
                    If _txtCodArticolo.Text = "" Then
                        MSG_INFO("Nessuna Fidelity Braroro associata al Badge", True)
                        _txtCodArticolo.Text = ""
                        Exit Sub
                    End If

                    ' The fidelity must be valid (datiFidelity returns 1) and the resolved code
                    ' must be 9 characters; And evaluates datiFidelity even when the length test
                    ' fails.
                    If datiFidelity(_txtCodArticolo.Text.ToUpper) = 1 And Len(_txtCodArticolo.Text) = 9 Then

                        ' An existing bill-total variation would be overwritten below, so the user
                        ' may decline, which clears the passed fidelity code and stops.
                        If _matriceConti(CInt(_idCA)).VARSUTOTAssoluta <> 0 Then
                            If Not MSG_QUESTION("E' stato applicato uno sconto su totale,eliminarlo?", True) Then
                                _codiceFidelityPassata = ""
                                _txtCodArticolo.Text = ""
                                Exit Sub
                            End If
                        End If
                        ' Meal vouchers already entered are dropped, with a warning, before the
                        ' fidelity is applied.
                        If _matriceConti(CInt(_idCA)).totaleBuoni <> 0 Then
                            MSG_INFO("I Buoni Pasto NON Verrano SCARICATI e CONTEGGIATI", True)
                            _matriceConti(CInt(_idCA)).totaleBuoni = 0
                        End If

                        _totContoWithfidelity = 0
                        Dim err As Short = 0
                        _scontoMaggiorazione = 0
                        ' The discounted total is computed only when the bill has rows; otherwise
                        ' 0 is passed to the fidelity dialog. A non-zero err means the procedure
                        ' refused the card and the message has been shown.
                        If _tbScontrino.Rows.Count > 0 Then
                            calcoloTotaleForFidelity(_txtCodArticolo.Text.ToUpper, _scontoMaggiorazione, _totContoWithfidelity, err)
                            If err <> 0 Then
                                _txtCodArticolo.Text = ""
                                Exit Sub
                            End If
                        End If

                        ' The total is rounded to three decimals by formatting and converting
                        ' back, e.g. 12.34567 becomes 12.346.
                        Dim myb019_fidelity As New B019_Fidelity(Me, Nothing, 0, 0, CType(Format(_totContoWithfidelity, "0.000"), Decimal), _txtCodArticolo.Text.ToUpper)
                        myb019_fidelity.ShowDialog(Me)
                        myb019_fidelity.Dispose()
                        myb019_fidelity = Nothing
                        ' Once the dialog closes, if no immediate credit note is pending and a
                        ' fidelity code was passed, the bill-total variation is replaced, not
                        ' added to, e.g. scontoMaggiorazione 2.00 sets it to -2.00.
                        If Not _CNRimmediato Then
                            If Not _codiceFidelityPassata = "" Then
                                _matriceConti(CInt(_idCA)).VARSUTOTAssoluta = -_scontoMaggiorazione
                                FillConto(_idCA, False)
                            End If
                        End If
                        REFOCUS(Nothing, Nothing)
                    Else
                        MSG_INFO(_DG("09050528"), True)
                    End If
                    _txtCodArticolo.Text = ""
                    Exit Sub
                ElseIf Len(_txtCodArticolo.Text) = 9 Or Len(_txtCodArticolo.Text) = 19 Then
                    Select Case Mid(_txtCodArticolo.Text, 1, 3).ToUpper
                        Case "PAY", "DPY", "MPY", "BAY"
                            ' A BAY badge is first translated to its fidelity barcode, like the
                            ' 43000000 badge above.
                            If Mid(_txtCodArticolo.Text, 1, 3).ToUpper = "BAY" Then
                                _txtCodArticolo.Text = BarcodeFidelityByBadge(_txtCodArticolo.Text.ToUpper)
                                If _txtCodArticolo.Text = "" Then
                                    MSG_INFO("Nessuna Fidelity associata al Badge", True)
                                    _txtCodArticolo.Text = ""
                                    Exit Sub
                                End If
                            End If
                            ' From here on the handling is the same as for the fidelity badge
                            ' above.
                            If datiFidelity(_txtCodArticolo.Text.ToUpper) = 1 And Len(_txtCodArticolo.Text) = 9 Then

                                If _matriceConti(CInt(_idCA)).VARSUTOTAssoluta <> 0 Then
                                    If Not MSG_QUESTION("E' stato applicato uno sconto su totale,eliminarlo?", True) Then
                                        _codiceFidelityPassata = ""
                                        _txtCodArticolo.Text = ""
                                        Exit Sub
                                    End If
                                End If
                                If _matriceConti(CInt(_idCA)).totaleBuoni <> 0 Then
                                    MSG_INFO("I Buoni Pasto NON Verrano SCARICATI e CONTEGGIATI", True)
                                    _matriceConti(CInt(_idCA)).totaleBuoni = 0
                                End If

                                _totContoWithfidelity = 0
                                Dim err As Short = 0
                                _scontoMaggiorazione = 0
                                If _tbScontrino.Rows.Count > 0 Then
                                    calcoloTotaleForFidelity(_txtCodArticolo.Text.ToUpper, _scontoMaggiorazione, _totContoWithfidelity, err)
                                    If err <> 0 Then
                                        _txtCodArticolo.Text = ""
                                        Exit Sub
                                    End If
                                End If

                                Dim myb019_fidelity As New B019_Fidelity(Me, Nothing, 0, 0, CType(Format(_totContoWithfidelity, "0.000"), Decimal), _txtCodArticolo.Text.ToUpper)
                                myb019_fidelity.ShowDialog(Me)
                                myb019_fidelity.Dispose()
                                myb019_fidelity = Nothing
                                If Not _CNRimmediato Then
                                    If Not _codiceFidelityPassata = "" Then
                                        _matriceConti(CInt(_idCA)).VARSUTOTAssoluta = -_scontoMaggiorazione
                                        FillConto(_idCA, False)
                                    End If
                                End If
                                REFOCUS(Nothing, Nothing)
                            Else
                                MSG_INFO(_DG("09050528"), True)
                            End If
                            _txtCodArticolo.Text = ""
                            Exit Sub
                    End Select
                End If


            End If

            myProdotto = Nothing
            ' The text is non-empty here, so Substring(0, 1) is valid; a leading space selects
            ' lookup by product code, otherwise by barcode. A failed lookup clears the box and
            ' keeps the focus on it.
            If _txtCodArticolo.Text.Substring(0, 1).Equals(" ") Then
                If Not GET_PRODOTTO_DA_CODICE_PRODOTTO(myProdotto, _txtCodArticolo.Text.Trim) Then
                    _txtCodArticolo.ResetText()
                    _txtCodArticolo.Focus()
                    Exit Sub
                End If
            Else
                If Not GET_PRODOTTO_DA_CODICE_BARCODE(myProdotto, _txtCodArticolo.Text.Trim) Then
                    _txtCodArticolo.ResetText()
                    _txtCodArticolo.Focus()
                    Exit Sub
                End If
            End If

            ' In disaster mode the scanned article is swapped for the configured fallback article,
            ' keeping only the scanned description and price.
            If _VG_DISASTERMODE_Attivo And _trigger_DISASTERMODE = True Then
                Dim myProdottoDisasterCod As New ProdottoScontrino
                If Not GET_PRODOTTO_DA_CODICE_PRODOTTO(myProdottoDisasterCod, _VG_DISASTERMODE_CodiceArticolo) Then
                    _txtCodArticolo.ResetText()
                    _txtCodArticolo.Focus()
                    Exit Sub
                End If

                myProdottoDisasterCod.Descrizione = myProdotto.Descrizione
                myProdottoDisasterCod.Euro = myProdotto.Euro

                myProdotto = myProdottoDisasterCod
            End If

            ' Free-sale entries always use a separate row.
            If _fVenditaLibera Or _nextArticleFreeSell Then
                _rigaMultipla = True
            End If

            myProdotto.CodiceListino = _codListinoOpzionato
            ' The row is written to the bill with the optional price list, and its new IDRIGA is
            ' kept for the free-sale step.
            myProdotto.IDRiga = CType(WriteInConto(myProdotto), Long)

            _txtArticoliNumber.Text = ""
            Dim errAdd As Boolean = False
            ' The free-sale price step runs for free sales unless the item comes from department
            ' selling; if it fails, the row is removed after the bill has been refreshed.
            If (_fVenditaLibera Or _nextArticleFreeSell) _
               AndAlso Not _venditaDaVenditaReparti Then
                If Not MakeFreeSell(myProdotto.IDRiga, myProdotto.Euro) Then
                    errAdd = True
                End If
            End If
            ' Both one-shot flags are cleared after every item so they affect only one sale.
            _nextArticleFreeSell = False
            _venditaDaVenditaReparti = False

            FillConto(_idCA, False)
            FirstRowSelected()
            REFOCUS(Nothing, Nothing)

            VisualizzaArticoloSuDisplay()

            If errAdd Then
                CTRLREMOTO_CancellaRiga()
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
        ' Cleared after the Try block, so the exact-code trigger is reset even when processing
        ' fails.
        _triggerCodiceEsatto = False

    End Sub


    ''' <summary>
    ''' Asks the database for the bill total after the fidelity discount and the discount amount,
    ''' passing them back through ByRef arguments. err starts at 1 so an exception or a non-zero
    ''' procedure return leaves it non-zero and the caller stops.
    ''' </summary>
    Private Sub calcoloTotaleForFidelity(ByVal barcodeFidelity As String, ByRef scontoMaggiorazione As Decimal, ByRef totContoWithfidelity As Decimal, ByRef err As Short)
        err = 1
        Dim myCN2 As New SqlClient.SqlConnection

        Dim cmd As SqlClient.SqlCommand = Nothing
        'Non distruggere la stringa di connessione
        'Per ogni oggetto che modifica il db siamo in transazione
        Dim myparam As New SqlClient.SqlParameter
        Dim myparam2 As New SqlClient.SqlParameter

        Try

            myCN2.ConnectionString = getStringConnection()
            myCN2.Open()

            Dim decimalizzazione As Integer = 2
            If _VG_PRECISIONEPREZZI_Attivo Then
                decimalizzazione = 4
            End If

            ' The inputs are the current account, workstation, exempt-item setting, number of
            ' decimals (2 or 4) and card barcode; the last three parameters are outputs.
            Dim Pars(7) As SqlParameter
            Pars(0) = GetPar__IN("@idConto", _idCA, SqlDbType.BigInt, 0)
            Pars(1) = GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            Pars(2) = GetPar__IN("@modalityEsente", _VG_vendita_variazioneArticoliEsenti, SqlDbType.Bit, 0)
            Pars(3) = GetPar__IN("@decimali", decimalizzazione, SqlDbType.TinyInt, 0)
            Pars(4) = GetPar__IN("@barcode", barcodeFidelity, SqlDbType.NVarChar, 50)
            Pars(5) = GetPar_OUT("@esito", 0, SqlDbType.TinyInt, 0)
            Pars(6) = GetParDecimal_OUT("@totaleContoScontato", 0, 18, 9, 0)
            Pars(7) = GetParDecimal_OUT("@scontoMaggiorazione", 0, 18, 9, 0)
            ' The outputs are read only when the procedure call returns 0.
            If EseguiSPInTransazione(myCN2, Nothing, "SP_SELECT_TOTALESCONTATO_BY_FIDELITY_BY_BARCODE", Pars, 0) = 0 Then
                ' An outcome of 1 means the barcode is not unique and 2 means the discount would
                ' make the total negative; each shows its message, and any non-zero outcome makes
                ' the caller stop.
                err = CType(Pars(5).Value, Short)
                totContoWithfidelity = CType(Pars(6).Value, Decimal)
                scontoMaggiorazione = CType(Pars(7).Value, Decimal)

                If err = 1 Then
                    MSG_INFO("IL BARCODE PASSATO NON E' UNIVOCO", True)

                ElseIf err = 2 Then
                    MSG_INFO("LO SCONTO FIDELITY porta il totale in negativo, pertanto la CARD non verrà scaricata!", True)
                    ' Leaving from inside Try still runs the Finally block, so the connection is
                    ' released.
                    Exit Sub
                End If

            End If

        Catch ex As Exception
            ' An exception is shown here and not rethrown, and err keeps its starting value of 1.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(myCN2)
        End Try
        Return
    End Sub

End Class
