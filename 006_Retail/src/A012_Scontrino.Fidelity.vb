' Receipt-control logic for capturing a customer's VAT number or fiscal code and for loyalty-card
' handling. One method shows the tax-ID fields and keeps reopening an on-screen keyboard until the
' typed length is accepted or the input is left empty, then hides the fields again. The card
' methods record payment state on the control (optionally closing the account at once) and call
' stored procedures: a badge-to-barcode lookup on its own connection, a card existence check, and
' a movement post that leaves its results in fields. The existence check and the movement post
' share the `_conn` field, set its connection string and open it on every call, and pass it to
' `CheckConnection` when done. `rimuoviFidelity` undoes part of the state written by
' `impostaPagamentoFidelityInScontrino`.
Imports System.Data.SqlClient
Imports ElriTor

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

#Region "Campi"


#End Region

#Region "Metodi Comuni ScontrinoParlante Fidelity"


    ''' <summary>
    ''' Picks one of three prompts from which tax-ID boxes are already filled, validates only by
    ''' length (plus a numeric test at 11 characters), and writes an accepted value into `_txtPiva`
    ''' or `_txtCodFisc`. The last keyboard argument equals the longest length each branch accepts:
    ''' 16 where a fiscal code may be typed, 11 where only the VAT number is asked.
    ''' </summary>
    Public Sub CTRLREMOTO_ScontrinoParlante()
        Try
            _txtCodFisc.Visible = True
            _txtTextCodFisc.Visible = True

            _txtPiva.Visible = True
            _txtTextPiva.Visible = True

            ' The keyboard dialog writes its result into this box, which is read after each dialog
            ' closes; it is created once, so it lives across every retry of the loops below.
            Dim tbxSottoForm As New TextBox

            Dim testoValoreRicerca As String = ""
            Dim testoDaVisualizzare As String = ""
            Dim sottoForm As V014_CommonKeyboard

            ' Both boxes empty or both filled leads to the combined prompt, where either kind of
            ' code may be entered.
            If (_txtPiva.Text = "" And _txtCodFisc.Text = "") Or (_txtPiva.Text <> "" And _txtCodFisc.Text <> "") Then

                ' Prefill prefers the current customer's VAT number over the fiscal code; with
                ' neither, the keyboard opens empty with a hint text instead.
                If _entClienteCorrente._partitaIva <> "" Then
                    testoValoreRicerca = _entClienteCorrente._partitaIva
                    testoDaVisualizzare = ""
                ElseIf _entClienteCorrente._codiceFiscale <> "" Then
                    testoValoreRicerca = _entClienteCorrente._codiceFiscale
                    testoDaVisualizzare = ""
                Else
                    testoValoreRicerca = ""
                    testoDaVisualizzare = "Inserire Partita IVA o Codice Fiscale..."
                End If

                Dim okRicerca As Boolean = False
                ' Each retry reopens the keyboard prefilled with the rejected text so it can be
                ' corrected; the loop ends on an accepted value or on empty input, and empty input
                ' sets nothing.
                Do
                    sottoForm = New V014_CommonKeyboard(_chiamante, Nothing, 0, 0, testoValoreRicerca, testoDaVisualizzare, tbxSottoForm, 16)
                    With sottoForm
                        .specialModePIVANumericControl = True
                        .ShowDialog()
                        .Dispose()
                    End With
                    sottoForm = Nothing

                    ' Worked cases: "12345678901" (11 digits) goes to `_txtPiva`; "1234567890A"
                    ' (11, not numeric) shows a message and retries; any 16 characters go to
                    ' `_txtCodFisc`; 5 or 13 characters show a message and retry.
                    Select Case tbxSottoForm.Text.Length
                        Case 0
                            okRicerca = False
                        Case 1 To 10
                            Dim messaggio As String = _DG("09050580") + ControlChars.NewLine + _DG("09050581")
                            VisualizzazioneMessaggi.MSG_INFO(messaggio, True)
                            testoValoreRicerca = tbxSottoForm.Text
                            testoDaVisualizzare = ""
                            okRicerca = True
                        ' An 11-character entry is taken as a VAT number only when `IsNumeric`
                        ' accepts it.
                        Case 11
                            If Not IsNumeric(tbxSottoForm.Text) Then
                                Dim messaggio As String = _DG("09050582") + ControlChars.NewLine + _DG("09050583")
                                VisualizzazioneMessaggi.MSG_INFO(messaggio, True)
                                testoValoreRicerca = tbxSottoForm.Text
                                testoDaVisualizzare = ""
                                okRicerca = True
                            Else
                                _txtPiva.Text = tbxSottoForm.Text
                                okRicerca = False
                            End If
                        Case 12 To 15
                            Dim messaggio As String = _DG("09050584") + ControlChars.NewLine + _DG("09050585")
                            VisualizzazioneMessaggi.MSG_INFO(messaggio, True)
                            testoValoreRicerca = tbxSottoForm.Text
                            testoDaVisualizzare = ""
                            okRicerca = True
                        ' A 16-character entry is stored with no check on its characters.
                        Case 16
                            _txtCodFisc.Text = tbxSottoForm.Text
                            okRicerca = False
                        Case Is > 16
                            Dim messaggio As String = _DG("09050584") + ControlChars.NewLine + _DG("09050585")
                            VisualizzazioneMessaggi.MSG_INFO(messaggio, True)
                            testoValoreRicerca = tbxSottoForm.Text
                            testoDaVisualizzare = ""
                            okRicerca = True
                    End Select
                Loop While okRicerca

            ElseIf _txtPiva.Text <> "" And _txtCodFisc.Text = "" Then

                ' VAT already present, so only the fiscal code is asked; here exactly 16
                ' characters is the only accepted length, and the numeric mode flag is not set.
                If _entClienteCorrente._codiceFiscale <> "" Then
                    testoValoreRicerca = _entClienteCorrente._codiceFiscale
                    testoDaVisualizzare = ""
                Else
                    testoValoreRicerca = ""
                    testoDaVisualizzare = "Inserire Codice Fiscale..."
                End If

                Dim okRicerca As Boolean = False
                Do
                    sottoForm = New V014_CommonKeyboard(_chiamante, Nothing, 0, 0, testoValoreRicerca, testoDaVisualizzare, tbxSottoForm, 16)
                    With sottoForm
                        .ShowDialog()
                        .Dispose()
                    End With
                    sottoForm = Nothing

                    Select Case tbxSottoForm.Text.Length
                        Case 0
                            okRicerca = False
                        Case 1 To 15
                            Dim messaggio As String = _DG("09050584") + ControlChars.NewLine + _DG("09050585")
                            VisualizzazioneMessaggi.MSG_INFO(messaggio, True)
                            testoValoreRicerca = tbxSottoForm.Text
                            testoDaVisualizzare = ""
                            okRicerca = True
                        Case 16
                            _txtCodFisc.Text = tbxSottoForm.Text
                            okRicerca = False
                        Case Is > 16
                            Dim messaggio As String = _DG("09050584") + ControlChars.NewLine + _DG("09050585")
                            VisualizzazioneMessaggi.MSG_INFO(messaggio, True)
                            testoValoreRicerca = tbxSottoForm.Text
                            testoDaVisualizzare = ""
                            okRicerca = True
                    End Select
                Loop While okRicerca

            ElseIf _txtPiva.Text = "" And _txtCodFisc.Text <> "" Then

                ' Fiscal code already present, so only the VAT number is asked, with the keyboard
                ' limit at 11 and the same numeric test on exactly 11 characters.
                If _entClienteCorrente._partitaIva <> "" Then
                    testoValoreRicerca = _entClienteCorrente._partitaIva
                    testoDaVisualizzare = ""
                Else
                    testoValoreRicerca = ""
                    testoDaVisualizzare = "Inserire Partita IVA..."
                End If

                Dim okRicerca As Boolean = False
                Do
                    sottoForm = New V014_CommonKeyboard(_chiamante, Nothing, 0, 0, testoValoreRicerca, testoDaVisualizzare, tbxSottoForm, 11)
                    With sottoForm
                        .specialModePIVANumericControl = True
                        .ShowDialog()
                        .Dispose()
                    End With
                    sottoForm = Nothing

                    Select Case tbxSottoForm.Text.Length
                        Case 0
                            okRicerca = False
                        Case 1 To 10
                            Dim messaggio As String = _DG("09050580") + ControlChars.NewLine + _DG("09050581")
                            VisualizzazioneMessaggi.MSG_INFO(messaggio, True)
                            testoValoreRicerca = tbxSottoForm.Text
                            testoDaVisualizzare = ""
                            okRicerca = True
                        Case 11
                            If Not IsNumeric(tbxSottoForm.Text) Then
                                Dim messaggio As String = _DG("09050582") + ControlChars.NewLine + _DG("09050583")
                                VisualizzazioneMessaggi.MSG_INFO(messaggio, True)
                                testoValoreRicerca = tbxSottoForm.Text
                                testoDaVisualizzare = ""
                                okRicerca = True
                            Else
                                _txtPiva.Text = tbxSottoForm.Text
                                okRicerca = False
                            End If
                        Case Is > 11
                            Dim messaggio As String = _DG("09050580") + ControlChars.NewLine + _DG("09050581")
                            VisualizzazioneMessaggi.MSG_INFO(messaggio, True)
                            testoValoreRicerca = tbxSottoForm.Text
                            testoDaVisualizzare = ""
                            okRicerca = True
                    End Select
                Loop While okRicerca

            End If

            ' Runs after every branch, also when the user left the input empty, so the customer is
            ' reset, the tax-ID boxes are hidden and focus is restored each time the method
            ' completes without error.
            SetClienteGenerico(True, False)
            _txtCodFisc.Visible = False
            _txtTextCodFisc.Visible = False

            _txtPiva.Visible = False
            _txtTextPiva.Visible = False
            REFOCUS(Nothing, Nothing)

        Catch ex As Exception
            ' On an exception the hiding steps above are skipped, so the tax-ID boxes stay
            ' visible.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "Metodi Fidelity"

    ''' <summary>
    ''' Copies every argument into control state and locks account editing; all fields are written
    ''' before `GestioneChiusuraDelConto` because, when `CNRImmediato` is True, the account is
    ''' closed inside this call using that state.
    ''' </summary>
    Public Sub impostaPagamentoFidelityInScontrino(ByVal codiceFidelityPassata As String, ByVal codiceCliente As String, ByVal denominazioneCliente As String, ByVal emissioneDocumento As Boolean, ByVal stringaDisplayFidelity As String, ByVal okCardForSell As Boolean, ByVal stampaFidelity As Boolean, ByVal idTipo As Integer, ByVal idUnita As Integer, ByVal barcode As String, ByVal delta As Decimal, Optional ByVal CNRImmediato As Boolean = False)
        Try
            Me.codiceFidelityPassata = codiceFidelityPassata
            Me.codiceClienteFidelity = codiceCliente
            Me.denominazioneClienteFidelity = denominazioneCliente
            Me.emissioneDocumento = emissioneDocumento
            ' Always set to True here; only `rimuoviFidelity` sets it back to False.
            Me.bloccaModificaConto = True
            Me.stringaDisplayFidelity = stringaDisplayFidelity
            Me.okCardForSell = okCardForSell
            Me.stampaFidelity = stampaFidelity
            Me.tipologiaFidelity = idTipo
            Me.unitaFidelity = idUnita
            Me.barcodeFidelity = barcode
            Me.deltaFidelity = delta
            Me.CNRimmediato = CNRImmediato
            If CNRImmediato Then
                GestioneChiusuraDelConto(CNRImmediato)
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Uses its own local connection built from the `INTEPROD` connection string, not the shared
    ''' `_conn`. It returns "" when the procedure's output is DBNull or when any step fails;
    ''' failures are only traced, with no message shown.
    ''' </summary>
    Public Function BarcodeFidelityByBadge(ByVal badge As String) As String
        Dim barcodeFid As String = ""
        Dim conn As New SqlConnection
        Try
            Dim listaParam(1) As SqlParameter
            Dim esito As Integer
            Try
                conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.INTEPROD)
                conn.Open()

                listaParam(0) = GestioneDB.GetPar__IN("@badge", badge)
                listaParam(1) = GestioneDB.GetPar_OUT("@barcode", "")
                GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_SELECT_BARCODE_BYBADGE", listaParam, esito)

                ' The output parameter was created with "" as its value, so a non-null result
                ' replaces it; a DBNull result keeps the "" default.
                If Not IsDBNull(listaParam(1).Value) Then barcodeFid = listaParam(1).Value
            Catch ex As Exception
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            End Try

        Finally

            ' Runs whether or not the open or the procedure failed, so the local connection is
            ' always handed to `DestroyConnection`.
            GestioneDB.DestroyConnection(conn)

        End Try

        Return barcodeFid

    End Function

    ''' <summary>
    ''' Existence check: returns 1 when the procedure yields at least one row for the barcode, and
    ''' -1 when it yields none or an exception is raised. Row values are read past and discarded.
    ''' </summary>
    Private Function datiFidelity(ByVal barcodeFidelity As String) As Integer

        Dim codiceOperazione As Integer = -1
        Dim cmdLetturaCodice As SqlCommand = Nothing
        Try
            ' `_conn` is reused across calls, and the connection string is reset before every
            ' open. ADO.NET rejects both steps on a connection that is already open, so this
            ' depends on `_conn` being closed on entry.
            If IsNothing(_conn) Then _conn = New SqlConnection()

            _conn.ConnectionString = GestioneDB.getStringConnection()
            _conn.Open()
            cmdLetturaCodice = _conn.CreateCommand

            With cmdLetturaCodice
                .CommandText = "SP_SELECT_DATI_FIDELITY_BYBARCODE"
                .CommandType = CommandType.StoredProcedure

                ' The barcode is sent as NChar(16).
                AddParameter(cmdLetturaCodice, "@barcode", ParameterDirection.Input, barcodeFidelity, SqlDbType.NChar, 16)
            End With

            Dim dr As SqlDataReader = cmdLetturaCodice.ExecuteReader

            Dim letto As Boolean = False

            ' Rows are only counted through the flag; the loop drains the reader before it is
            ' closed.
            While dr.Read()
                letto = True
            End While
            dr.Close()

            If letto = True Then
                codiceOperazione = 1
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            If Not IsNothing(_conn) Then CheckConnection(_conn)
        End Try

        Return codiceOperazione
    End Function

    Public Sub rimuoviFidelity()

        If Me.codiceFidelityPassata <> "" Then
            Me.bloccaModificaConto = False
            Me.emissioneDocumento = True
            Me.codiceFidelityPassata = ""
            Me._codiceClienteFidelity = ""
            Me._denominazioneClienteFidelity = ""
            SetClienteCorrente("", True, False)
            Me.stringaDisplayFidelity = ""
            Me.okCardForSell = False
            Me._IDimprontaAssociataFidelity = 0
        End If

    End Sub

    Private Function movimentoFidelity(ByVal codiceFidelity As String, ByVal variazione As Decimal, ByVal variazioneInEuro As Boolean, ByVal tipoOperazione As Integer, ByVal codiceScontrino As String, ByVal mode As Boolean) As Integer

        Dim esito As Integer = -1
        Dim cmdLetturaCodice As SqlCommand = Nothing
        Dim esitoPAR As New SqlParameter
        Dim nuovoValoreCorrentePAR As New SqlParameter
        Dim residuoPAR As New SqlParameter
        Dim scattiBonusPAR As New SqlParameter

        Try
            If IsNothing(_conn) Then _conn = New SqlConnection()

            _conn.ConnectionString = GestioneDB.getStringConnection()
            _conn.Open()
            cmdLetturaCodice = _conn.CreateCommand

            With cmdLetturaCodice
                .CommandText = "SP_INSERT_MOVIMENTI_FIDELITY"
                .CommandType = CommandType.StoredProcedure

                ' Root and company codes are upper-cased; the company code is sent twice, as
                ' 3-character `@keyaz` and as 16-character `@codAzienda`.
                AddParameter(cmdLetturaCodice, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper(), SqlDbType.NChar, 3)
                AddParameter(cmdLetturaCodice, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper(), SqlDbType.NChar, 3)
                AddParameter(cmdLetturaCodice, "@code", ParameterDirection.Input, codiceFidelity, SqlDbType.NChar, 16)
                ' The Decimal change amount is sent as a SQL float.
                AddParameter(cmdLetturaCodice, "@variazione", ParameterDirection.Input, variazione, SqlDbType.Float)
                AddParameter(cmdLetturaCodice, "@variazioneInEuro", ParameterDirection.Input, variazioneInEuro, SqlDbType.Bit)
                AddParameter(cmdLetturaCodice, "@tipoOperazione", ParameterDirection.Input, tipoOperazione, SqlDbType.TinyInt)
                AddParameter(cmdLetturaCodice, "@codScontrino", ParameterDirection.Input, codiceScontrino, SqlDbType.NChar, 16)
                AddParameter(cmdLetturaCodice, "@mode", ParameterDirection.Input, mode, SqlDbType.Bit)
                AddParameter(cmdLetturaCodice, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda.ToUpper(), SqlDbType.NChar, 16)
                esitoPAR = AddParameter(cmdLetturaCodice, "@esito", ParameterDirection.Output, 0, SqlDbType.Int)
                nuovoValoreCorrentePAR = AddParameter(cmdLetturaCodice, "@nuovoValoreCorrente", ParameterDirection.Output, 0, SqlDbType.[Float])
                residuoPAR = AddParameter(cmdLetturaCodice, "@residuo", ParameterDirection.Output, 0, SqlDbType.[Float])
                scattiBonusPAR = AddParameter(cmdLetturaCodice, "@scattiBonus", ParameterDirection.Output, 0, SqlDbType.Int)
                ' The fingerprint parameter is added only when an ID is set; with 0 the procedure
                ' receives no `@IDImpronta` at all.
                If _IDimprontaAssociataFidelity <> 0 Then
                    AddParameter(cmdLetturaCodice, "@IDImpronta", ParameterDirection.Input, _IDimprontaAssociataFidelity, SqlDbType.Int)
                End If

                AddParameter(cmdLetturaCodice, "@utente", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)
                AddParameter(cmdLetturaCodice, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)

            End With

            cmdLetturaCodice.ExecuteNonQuery()

            ' The three result fields below are assigned only after the procedure runs, so an
            ' exception before this point leaves their previous values.
            If Not IsDBNull(esitoPAR.Value) Then esito = esitoPAR.Value
            ' A DBNull new value or residual becomes 0.
            If Not IsDBNull(nuovoValoreCorrentePAR.Value) Then
                _valoreDopoRicarica = nuovoValoreCorrentePAR.Value
            Else
                _valoreDopoRicarica = 0
            End If
            If Not IsDBNull(residuoPAR.Value) Then
                _residuoFidelity = residuoPAR.Value
            Else
                _residuoFidelity = 0
            End If
            ' Reset before the check, so a null, zero or negative bonus output leaves 0, not the
            ' value from an earlier movement.
            _scattiBonusFidelity = 0
            If Not IsDBNull(scattiBonusPAR.Value) AndAlso scattiBonusPAR.Value > 0 Then
                _scattiBonusFidelity = scattiBonusPAR.Value
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            If Not IsNothing(_conn) Then CheckConnection(_conn)
        End Try

        Return esito

    End Function

    ''' <summary>
    ''' Maps a movement result code to display text. Codes 2, 5, 10, 20, 40, 50, 100, 110, 120, 200
    ''' and 250 each have their own text: for example 40 gives `_DG("09050635")`. Any other code,
    ''' including the -1 from `movimentoFidelity`, gets the generic `_DG("09050630")`.
    ''' </summary>
    Private Function codificaErroreMovimentoFidelity(ByVal codiceErrore As Integer) As String

        Dim messaggio As String = _DG("09050630")

        Select Case codiceErrore
            Case 2
                messaggio = _DG("09050631")
            Case 5
                messaggio = _DG("09050632")
            Case 10
                messaggio = _DG("09050633")
            Case 20
                messaggio = _DG("09050634")
            Case 40
                messaggio = _DG("09050635")
            Case 50
                messaggio = _DG("09050636")
            Case 100
                messaggio = _DG("09050637")
            Case 110
                messaggio = _DG("09050638")
            Case 120
                messaggio = _DG("09050639")
            Case 200
                messaggio = _DG("09050640")
            Case 250
                messaggio = _DG("09050641")
        End Select

        Return messaggio

    End Function


#End Region

End Class
