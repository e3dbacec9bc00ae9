' Handles the main sale form's side buttons, card readers, fingerprint reader, touch panel and
' timers, turning each event into a dialog, a call on a child control, or simulated keystrokes
' that the focused field reads as typed input. Most routing depends on shared state:
' _statoPannelloDinamico gates the sale actions, and whether fields such as _frmRicerca,
' _formDispositivoAzzurra or _formImpronteBiometriche hold an open form decides who receives an
' event. The license timer asks GUARDIAN for a report each tick, ends the process on any failing
' report, and stores _tempoRimanente. The title timer reads that value to scroll a warning. A
' keyboard timer polls key states for shortcuts.
#Region " Imports "

Imports ElriTor
Imports LibreriaRegistratori
Imports System.Data.SqlClient
Imports Retail.PUB_DEFINE
Imports System.Runtime.InteropServices

#End Region

Partial Public Class A010_Principale
    Inherits System.Windows.Forms.Form

#Region " Gestione Eventi SuperLabel "

    '********************************************************************
    'PULSANTE + - RICERCA GENERALIZZATA
    '********************************************************************
    Private Sub _pbp_X11_ClickPlus(ByVal sender As Object, ByVal e As System.EventArgs, ByVal longClick As Boolean) Handles _pbp_X11.ClickPlus

        Try

            ' Both short and long clicks are ignored unless the dynamic panel is in the sale
            ' state.
            If _statoPannelloDinamico <> StatiPanDin.VENDITA Then Return
            If Not longClick Then

                ' Cleared before the dialog opens so an identifier left by an earlier search is
                ' not applied a second time; the search form is expected to fill it when a menu is
                ' picked.
                _IDMenuFromRicerca = ""

                ' _frmRicerca also acts as an "already open" marker: with no search shown, one is
                ' created, shown modally and released once ShowDialog returns; with one already
                ' present, the click closes it instead.
                If IsNothing(_frmRicerca) Then
                    _ricercaMODE = TipoRicerca.Generalizzata
                    _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, 2, 1, Nothing)
                    _frmRicerca.ShowDialog(Me)
                    _frmRicerca.Dispose()
                    _frmRicerca = Nothing
                Else
                    _frmRicerca.Close()
                End If
                ' A blank result, including the branch that only closed an existing search, leaves
                ' the receipt untouched.
                If _IDMenuFromRicerca.Trim = "" Then Exit Sub

                ' The identifier is trimmed and upper-cased before being applied, so case and
                ' spacing differences in the search result do not matter.
                A012_Scontrino1.CTRLREMOTO_ApplicaMenuFISSO(_IDMenuFromRicerca.ToUpper.Trim)

            Else

                ' Layout stays suspended for the whole life of the modal menu and is resumed only
                ' after it closes.
                Me.SuspendLayout()

                Dim _frmMenuOpzioni As New B026_MenuAnagrafica(Me, Nothing, Nothing, Nothing)
                _frmMenuOpzioni.ShowDialog(Me)

                Me.ResumeLayout()

            End If

        Catch ex As Exception : MSG_ERR(TraceErr(ex, _VG_errRoot, , , [_VG_errMode])) : End Try

    End Sub

    '********************************************************************
    'PULSANTE STAMPANTE - INIBISCI STAMPA FONDAMENTALE SENZA CICALINO
    '********************************************************************
    Private Sub _pbp_X10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_X10.Click

        Try

            ' Only raises a flag on the receipt control; nothing is printed or suppressed here,
            ' the receipt acts on it when it reads the flag.
            A012_Scontrino1.trigger_INIBISCIPROXCOMANDA = True

        Catch ex As Exception : MSG_ERR(TraceErr(ex, _VG_errRoot, , , [_VG_errMode])) : End Try

    End Sub

    '********************************************************************
    'PULSANTE SAFEPAY - SISTEMA
    '********************************************************************

    Private Sub _pbp_X12_ClickPlus(ByVal sender As Object, ByVal e As System.EventArgs, ByVal longClick As Boolean) Handles _pbp_X12.ClickPlus

        Try

            ' Both click kinds need SafePay enabled and a diagnostic value of exactly 3; otherwise
            ' the click does nothing and shows no message. A short click opens B041, a long click
            ' opens B042.
            If Not longClick Then
                'SINGLE CLICK
                If _VG_SafePay_state AndAlso _VG_SafePay_diagnostic = 3 Then

                    'apre il form normale

                    Me.SuspendLayout()

                    ' The new form is kept in a class field rather than a local, replacing any
                    ' earlier reference held there.
                    _formDispositivoSafePay = New B041_DispositivoSafePay(Me, Nothing, Nothing, Nothing)
                    _formDispositivoSafePay.ShowDialog(Me)

                    Me.ResumeLayout()

                End If
            Else
                'LONG CLICK
                If _VG_SafePay_state AndAlso _VG_SafePay_diagnostic = 3 Then

                    'apre il form ricorsivo

                    Me.SuspendLayout()

                    _formDispositivoSafePayChange = New B042_DispositivoSafePayChange(Me, Nothing, Nothing, Nothing, "")
                    _formDispositivoSafePayChange.ShowDialog(Me)

                    Me.ResumeLayout()

                End If
            End If

        Catch ex As Exception : MSG_ERR(TraceErr(ex, _VG_errRoot, , , [_VG_errMode])) : End Try

    End Sub

#End Region

    '********************************************************************
    'CONTROLLI ATTIVAZIONE 
    '********************************************************************

    Private Sub CONTROLLO_ATTIVAZIONE(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _timerShareware.Tick
        Try

            Dim _rapport As GUARDIAN.Rapporto_Guardia
            _rapport = GUARDIAN.PASSAGGIO_GUARDIA()

            ' Every failing report follows the same order: the timer is disabled first so no
            ' further tick fires while the modal message waits, then the message is shown, the
            ' case name is logged, and Application.Exit plus End terminates the process at once.
            ' Only PERMESSO_COMPLETO and SYSTEM_ALERT let execution continue to the title update
            ' below.
            Select Case _rapport
                Case GUARDIAN.Rapporto_Guardia.ERRORE_GENERICO
                    _timerShareware.Enabled = False
                    MSG_INFO(_DG("00400571") & vbCr & _DG("00400572"), True)
                    TraceMsg(_VG_errRoot, "Rapporto_Guardia.ERRORE_GENERICO", , False)

                    Application.Exit()
                    End

                Case GUARDIAN.Rapporto_Guardia.AGGIORNAMENTO_CONTATORE_NON_RIUSCITO
                    _timerShareware.Enabled = False
                    MSG_INFO(_DG("00400560") & vbCr & _DG("00400561"), True)
                    TraceMsg(_VG_errRoot, "Rapporto_Guardia.AGGIORNAMENTO_CONTATORE_NON_RIUSCITO", , False)

                    Application.Exit()
                    End

                Case GUARDIAN.Rapporto_Guardia.CONTATORE_NON_VALIDO
                    _timerShareware.Enabled = False
                    MSG_INFO(_DG("00400571") & vbCr & _DG("00400572"), True)
                    TraceMsg(_VG_errRoot, "Rapporto_Guardia.CONTATORE_NON_VALIDO", , False)

                    Application.Exit()
                    End

                Case GUARDIAN.Rapporto_Guardia.DEMO_TERMINATA
                    _timerShareware.Enabled = False
                    MSG_INFO(_DG("00400556") & vbCr & _DG("00400557"), True)
                    TraceMsg(_VG_errRoot, "Rapporto_Guardia.DEMO_TERMINATA", , False)

                    Application.Exit()
                    End

                Case GUARDIAN.Rapporto_Guardia.PERMESSO_COMPLETO
                    'con permesso meglio non rompere...

                Case GUARDIAN.Rapporto_Guardia.SYSTEM_ALERT
                    'modifica effettuata, è partito un timer speciale per il controllo!

                Case Else
                    ' Any report value not listed above is treated as a failure, logged under its
                    ' own text so it can be told apart from the named cases.
                    _timerShareware.Enabled = False
                    MSG_INFO(_DG("00400571") & vbCr & _DG("00400572"), True)
                    TraceMsg(_VG_errRoot, "RISULTATO IMPREVISTO", , False)

                    Application.Exit()
                    End

            End Select

            'aggiornamento titolo
            _tempoRimanente = GUARDIAN._TempoResiduo
            'controllo sui minuti e purghe....

            If GUARDIAN._Versione = GUARDIAN.Versioni.DEMO Then
                ' The warning threshold depends on the version: for example, with 25 remaining a
                ' full version starts the scrolling title (under 30) while a demo does not (not
                ' under 8). The timer is only ever enabled here, so once started it keeps running.
                If _tempoRimanente < 8 Then _timerTesto.Enabled = True
            Else
                If _tempoRimanente < 30 Then _timerTesto.Enabled = True
            End If
        Catch ex As Exception
            ' An exception during the check also ends the application after showing the error, so
            ' the program does not keep running when the check itself fails.
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , [_VG_errMode]))
            Application.Exit()
            End
        End Try
    End Sub

    Private Sub timerTestoTitolo(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _timerTesto.Tick
        Try
            ' Values of 0 or more show the count inside the message; -1 or less switches to a
            ' different message with no number.
            If _tempoRimanente > -1 Then
                ' Each tick rebuilds the whole title from the fixed text plus the next frame from
                ' shifterString, so repeated ticks make the text appear to scroll.
                _lblBarraTitolo.Text = _stringaTitolo & "    " & shifterString(_DG("00400575") & _tempoRimanente & _DG("00400576"))
            Else
                _lblBarraTitolo.Text = _stringaTitolo & "    " & shifterString(_DG("00400577"))
            End If
        Catch ex As Exception : MSG_ERR(TraceErr(ex, _VG_errRoot, , , [_VG_errMode])) : End Try
    End Sub

    ''' <summary>
    ''' Returns one 100-character frame of a scrolling banner; successive calls advance the frame by
    ''' one character, wrapping the text around.
    ''' </summary>
    Private Function shifterString(ByVal stringaStatica As String) As String

        Dim ritorno As String = ""
        Try
            ' Pads the text to 100 characters, e.g. a 40-character message gets 60 trailing
            ' spaces, so every frame has the same width.
            stringaStatica = stringaStatica & Space(100 - Len(stringaStatica))

            '***ATTENZIONE!!!
            'codice dinamico per simulazione testo shift!! non rimuovere! non modificare!
            Static mguida As Integer = 1

            ' mguida is Static, so its position survives between calls. With text "ABC" padded to
            ' 100: at mguida 1 the frame is the original; at 2 it is "BC" followed by the spaces,
            ' then the "A" wrapped to the end, a one-character shift to the left.
            ritorno = Mid(stringaStatica, mguida) & stringaStatica
            ritorno = Mid(ritorno, 1, 100)

            ' After position 100 the counter reaches 101, where Mid returns an empty string and
            ' the frame equals the original again; it is then reset to 1, so the unshifted frame
            ' appears twice per cycle.
            If mguida > Len(stringaStatica) Then mguida = 1 Else mguida += 1

        Catch ex As Exception : MSG_ERR(TraceErr(ex, _VG_errRoot, , , [_VG_errMode])) : End Try

        ' If an exception occurs the caller receives an empty string, so the title shows only its
        ' fixed part.
        Return ritorno
    End Function


#Region " Rilevatore Biometrico "

    ''' <summary>
    ''' Returns 0 when the reader object is created and wired, -1 when the biometric option is off
    ''' (nothing is created), and 100 when creation throws; in that case the error is only traced,
    ''' not shown to the user.
    ''' </summary>
    Private Function instanziaClasseImpronteBiometriche() As Integer

        Dim ritorno As Integer = 0

        Try

            If Not _VG_NEUROTEC_stato Then
                ritorno = -1 : Return ritorno
            End If

            _fingerGest = New GestioneImpronteBiometriche(_VG_NEUROTEC_DBPath, _VG_NEUROTEC_DBFile, Me)
            ' Both results of an identification are routed to the two methods below.
            AddHandler _fingerGest.improntaIdentificata, AddressOf soggettoIdentificato
            AddHandler _fingerGest.improntaSconosciuta, AddressOf soggettoNonIdentificato


        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, , , [_VG_errMode])
            ritorno = 100

        End Try

        Return ritorno

    End Function

    Private Sub soggettoIdentificato(ByVal ID As Integer)

        Try

            ' The ID goes to the receipt when no fingerprint management form exists, otherwise to
            ' that form.
            If IsNothing(_formImpronteBiometriche) Then
                'l'operatore SENZA accesso al gestionale si va direttamente a copiare la matricola e viene identificato
                A012_Scontrino1.IDImpronta = ID
            Else
                'l'operatore dal gestionale va verso l'identificazione
                _formImpronteBiometriche.IDImprontaEsistente = ID
            End If

        Catch ex As Exception : MSG_ERR(TraceErr(ex, _VG_errRoot, , , [_VG_errMode])) : End Try

    End Sub

    Private Sub soggettoNonIdentificato()
        Try

            ' Refusing the question ends here with nothing added. After adding, the new ID is
            ' passed on only if the management form exists; otherwise it is stored and not used
            ' further here.
            If Not MSG_QUESTION(_DG("00400504"), True) Then Exit Sub
            'La matricola del soggetto è sconosciuta, inserire?
            Dim _retID As Integer = _fingerGest.AggiungiImprontaDB()
            If IsNothing(_formImpronteBiometriche) Then Exit Sub
            _formImpronteBiometriche.IDImprontaEsistente = _retID

        Catch ex As Exception : MSG_ERR(TraceErr(ex, _VG_errRoot, , , [_VG_errMode])) : End Try
    End Sub

#End Region

#Region " HID Reader "

    'eventi

    Private Sub HID_cartaAggiunta(ByVal lettore As String, ByVal stato As Integer, ByVal UID As String, ByVal ATR As String) Handles HIDClass.cartaAggiunta
        Try

            ' Blank UIDs are dropped before any keystroke is sent.
            If UID.Trim = "" Then Exit Sub

            ' The UID is typed into the focused control with a fixed prefix and an Enter. When
            ' Caps Lock is on it is toggled off first and back on afterwards, so the sent letters
            ' keep their case.
            If Control.IsKeyLocked(Keys.CapsLock) Then
                SendKeys.Send("{CAPSLOCK}")
                SendKeys.Send("BAY" & UID)
                SendKeys.Send("{ENTER}")
                SendKeys.Send("{CAPSLOCK}")
            Else
                SendKeys.Send("BAY" & UID)
                SendKeys.Send("{ENTER}")
            End If

        Catch ex As Exception : MSG_ERR(TraceErr(ex, _VG_errRoot, , , [_VG_errMode])) : End Try

    End Sub

#End Region

#Region " AZZURRA Device "

    ''' <summary>
    ''' Click and DoubleClick are handled with an empty body; the real behaviour is in ClickPlus
    ''' below.
    ''' </summary>
    Public Sub _pbp_X02_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles _pbp_X02.Click, _pbp_X02.DoubleClick
        'vuoto per pulsante sopprimere in eventuali finestre figlio
    End Sub

    Public Sub _pbp_X02_ClickPlus(ByVal sender As Object, ByVal e As System.EventArgs, ByVal longClick As Boolean) _
    Handles _pbp_X02.ClickPlus


        ' Without the IXNEDOR module only a message is shown. The split-receipt check and the rest
        ' of the method are skipped.
        If Not GUARDIAN._Mod_IXNEDOR Then
            'l'informazione è inutile, ma serve agli addetti alle vendite del programma...
            MSG_INFO(FUNZIONALITA_NON_PRESENTE, True)
            Exit Sub
        End If

        If A018_SplitScontrino1.Visible Then Exit Sub

        Try
            'ruoto lo stato del pannello dinamico

            If Not longClick Then

                ' A short click toggles between the two panel states; any state other than
                ' SPIAGGIA, not only VENDITA, switches to SPIAGGIA.
                If _statoPannelloDinamico <> StatiPanDin.SPIAGGIA Then
                    ImpostaPannelloDinamico(StatiPanDin.SPIAGGIA)
                Else
                    ImpostaPannelloDinamico(StatiPanDin.VENDITA)
                End If

            ElseIf _VG_AZZURRAREADER_ATTIVO Then

                'speciale caricamento card MINI-ATM
                If Not IsNothing(_AZZURRA_Device) Then

                    ' A long click opens the device dialog only when the reader option is active
                    ' and the device object exists; otherwise it does nothing.
                    Me.SuspendLayout()
                    _formDispositivoAzzurra = New B040_DispositivoAzzurra(Me, Nothing, Nothing, Nothing)
                    _formDispositivoAzzurra.ShowDialog(Me)
                    Me.ResumeLayout()

                End If

            End If

        Catch ex As Exception : MSG_ERR(TraceErr(ex, _VG_errRoot, , , [_VG_errMode])) : End Try

    End Sub

    Private Sub _AZZURRA_Device_cartaAggiunta(ByVal codice As String, ByVal valore As Integer) _
    Handles _AZZURRA_Device.cartaAggiunta
        Try

            'se il dispositivo azzurra è aperto va servito lui per accumularla...
            If Not IsNothing(_formDispositivoAzzurra) AndAlso _formDispositivoAzzurra.Visible Then
                ' While the device dialog is visible it refreshes its own data and no keystrokes
                ' are sent to the sale window.
                _formDispositivoAzzurra.AGGIORNA_DATI()
            Else
                'ISTRUZIONI PER LA FINESTRA VENDITA NORMALE...
                If Not IsNothing(A012_Scontrino1) Then A012_Scontrino1.CTRLREMOTO_LabelInformazioni("AZZURRA CARD (" & valore & ")")

                'opera già nel tentativo di effettuare la vendita dei punti...
                If Control.IsKeyLocked(Keys.CapsLock) Then
                    SendKeys.Send("{CAPSLOCK}")
                    ' The card is typed as prefix, "00", code and tail, then Enter; for example
                    ' code "123" becomes prefix & "00123" & tail. Caps Lock is handled as for the
                    ' HID reader.
                    SendKeys.Send(_VG_AZZURRAREADER_PREFISSO & "00" & codice & _VG_AZZURRAREADER_CODA)
                    SendKeys.Send("{ENTER}")
                    SendKeys.Send("{CAPSLOCK}")
                Else
                    SendKeys.Send(_VG_AZZURRAREADER_PREFISSO & "00" & codice & _VG_AZZURRAREADER_CODA)
                    SendKeys.Send("{ENTER}")
                End If
            End If

        Catch ex As Exception : MSG_ERR(TraceErr(ex, _VG_errRoot, , , [_VG_errMode])) : End Try
    End Sub

    Private Sub _AZZURRA_Device_valoreCambiato(ByVal codice As String, ByVal valore As Integer) _
    Handles _AZZURRA_Device.valoreCambiato
        Try

            ' Unlike a newly added card, a value change updates the receipt label even while the
            ' device dialog is open.
            If Not IsNothing(A012_Scontrino1) Then A012_Scontrino1.CTRLREMOTO_LabelInformazioni("AZZURRA CARD (" & valore & ")")

            'se il dispositivo azzurra è aperto va servito lui per accumularla...
            If Not IsNothing(_formDispositivoAzzurra) AndAlso _formDispositivoAzzurra.Visible Then _formDispositivoAzzurra.AGGIORNA_DATI()

        Catch ex As Exception : MSG_ERR(TraceErr(ex, _VG_errRoot, , , [_VG_errMode])) : End Try
    End Sub

    ''' <summary>
    ''' Card removal matters only while the device dialog is visible, and then closes it; otherwise
    ''' the event is ignored.
    ''' </summary>
    Private Sub _AZZURRA_Device_cartaRimossa(ByVal codice As String) Handles _AZZURRA_Device.cartaRimossa

        Try

            'se il dispositivo azzurra è aperto va servito lui per accumularla...
            If Not IsNothing(_formDispositivoAzzurra) AndAlso _formDispositivoAzzurra.Visible Then _formDispositivoAzzurra.CHIUSURA_REMOTA()

        Catch ex As Exception : MSG_ERR(TraceErr(ex, _VG_errRoot, , , [_VG_errMode])) : End Try
    End Sub

#End Region

#Region " PhotoEuro3 Check "

    Private Function getIfDispositivoIsPresent(ByVal IDDisp As Integer) As Integer

        Dim ritorno As Integer = 0

        Dim _retValue As Integer = 0
        Dim Baud As Integer = 0
        Dim parita As String = ""
        Dim dato As Integer = 0
        Dim _return As Integer = 0
        Dim porta As Integer = 0
        Dim flusso As Integer = 0
        Dim lastTotal As Integer = 0
        Dim _idIP As Integer = 0
        Dim Stop_ As Integer = 0

        Dim MyConnection As SqlConnection = Nothing
        Dim myCommand As SqlCommand = Nothing

        Try

            If IsNothing(MyConnection) Then
                MyConnection = New SqlConnection
            End If

            MyConnection.ConnectionString = getStringConnection()

            ' Each call builds and opens a new connection from getStringConnection.
            MyConnection.Open()

            myCommand = MyConnection.CreateCommand

            With myCommand
                .CommandText = "SP_GET_PHOTOEURO3_BY_POSTAZIONE"
                .CommandType = CommandType.StoredProcedure

                ' The station code is sent as NChar(10), so it is fixed at 10 characters.
                AddParameter(myCommand, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)

                Dim prmDesc As SqlParameter = AddParameter(myCommand, "@descrizione", ParameterDirection.Output, "", SqlDbType.VarChar, 100)
                Dim prmBaud As SqlParameter = AddParameter(myCommand, "@baud", ParameterDirection.Output, 0, SqlDbType.Int)
                Dim prmParita As SqlParameter = AddParameter(myCommand, "@parita", ParameterDirection.Output, "", SqlDbType.Char, 1)
                Dim prmDato As SqlParameter = AddParameter(myCommand, "@dato", ParameterDirection.Output, 0, SqlDbType.Int)
                Dim prmStop As SqlParameter = AddParameter(myCommand, "@stop", ParameterDirection.Output, 0, SqlDbType.Int)
                Dim prmPorta As SqlParameter = AddParameter(myCommand, "@porta", ParameterDirection.Output, 0, SqlDbType.Int)
                Dim prmFlusso As SqlParameter = AddParameter(myCommand, "@flusso", ParameterDirection.Output, 0, SqlDbType.Int)
                Dim prmLastTotal As SqlParameter = AddParameter(myCommand, "@lastTotal", ParameterDirection.Output, 0, SqlDbType.Int)
                Dim prmReturn As SqlParameter = AddParameter(myCommand, "@result", ParameterDirection.Output, 0, SqlDbType.Int)

                AddParameter(myCommand, "@IDDispositivo", ParameterDirection.Input, IDDisp, SqlDbType.Int)


                ' Output values are available only after execution; a NULL output would make its
                ' CType throw and end in the Catch path, which returns 0.
                .ExecuteNonQuery()

                Baud = CType(prmBaud.Value, Integer)
                parita = CType(prmParita.Value, String)
                dato = CType(prmDato.Value, Integer)
                _return = 0
                porta = CType(prmPorta.Value, Integer)
                flusso = CType(prmFlusso.Value, Integer)
                lastTotal = CType(prmLastTotal.Value, Integer)
                Stop_ = CType(prmStop.Value, Integer)

                Return CType(prmReturn.Value, Integer)
            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , [_VG_errMode]))

        Finally
            ' Finally runs on both paths, including after the Return inside the With block.
            CheckConnection(MyConnection)
        End Try

        Return ritorno
    End Function

#End Region

#Region " Key Locker "

    Private Sub gestoreEventiTastiera(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles _timerTastiera.Tick

        ' The timer is stopped while one poll runs and restarted in Finally, even after an
        ' exception, so a slow action such as a resolution change cannot overlap the next tick.
        Try : _timerTastiera.Enabled = False
            ' The Escape and resolution shortcuts work only in ProductionMode (errMode 0). The F2
            ' handling further down works in every mode.
            Select Case [_VG_errMode]
                ' Escape and resolution shortcuts work only in ProductionMode. F6, F7 and F8 act
                ' only when F1 through F5 are all released, so for example F1 held together with
                ' F6 changes nothing. The F11 branch has no action.
                Case Values.ErrorMode.ProductionMode

                    'ESCAPE automatico per il ripristino di tutte le finestre con LABEL risizable
                    If GetAsyncKeyState(Keys.Escape) Then

                        'aggiornamento parametri...
                        _VG_SCALING_offsetFonts = 0
                        _CLSrescaleForm.ADJUSTFONTS = 0
                        ' The test button shows the reset adjustment value, which is 0 at this
                        ' point.
                        _btnTEST.Text = _CLSrescaleForm.ADJUSTFONTS

                        'scalo form corrente...
                        _CLSrescaleForm.SCALAFORM()

                    ElseIf (GetAsyncKeyState(Keys.F1) = 0 AndAlso GetAsyncKeyState(Keys.F2) = 0 AndAlso _
                    GetAsyncKeyState(Keys.F3) = 0 AndAlso GetAsyncKeyState(Keys.F4) = 0 AndAlso GetAsyncKeyState(Keys.F5) = 0) Then

                        'cambio risoluzione...
                        If GetAsyncKeyState(Keys.F6) Then
                            CambioRisoluzione.CambiaRisoluzione(800, 600)

                        ElseIf GetAsyncKeyState(Keys.F7) Then
                            CambioRisoluzione.CambiaRisoluzione(1024, 768)

                        ElseIf GetAsyncKeyState(Keys.F8) Then
                            CambioRisoluzione.CambiaRisoluzione(1280, 1024)

                        ElseIf GetAsyncKeyState(Keys.F9) = 0 AndAlso GetAsyncKeyState(Keys.F11) Then
                            'bottone per il TEST

                        End If
                    End If

            End Select


            'FORZATURA CHIUSURA CONTO
            If GetAsyncKeyState(Keys.F2) Then
                ' F2 is checked in every error mode but acts only in the sale state, calling the
                ' receipt's close-bill handler directly with no sender or event data.
                If _statoPannelloDinamico = StatiPanDin.VENDITA Then
                    A012_Scontrino1._btnChiudiConto_Click(Nothing, Nothing)
                End If
            End If


        Catch ex As Exception : MSG_ERR(TraceErr(ex, _VG_errRoot, , , [_VG_errMode]))
        Finally : _timerTastiera.Enabled = True : End Try
    End Sub

#End Region

    Private Sub RIPETITORE_TOUCH_PULSANTE_CLICK(ByVal codice As String) Handles A013_Touch1.TOUCH_PULSANTE_CLICK
        Try

            ' Blank codes are dropped. Other codes go to the bundle control while it is visible,
            ' otherwise to the receipt.
            If codice.Trim = "" Then Exit Sub

            If A016_EdicolaBoundleTouch1.Visible Then
                A016_EdicolaBoundleTouch1.Add(codice)
            Else
                A012_Scontrino1.RICEZIONE_TOUCH_PULSANTE_CLICK(codice)
            End If

        Catch ex As Exception : MSG_ERR(TraceErr(ex, _VG_errRoot, , , [_VG_errMode])) : End Try
    End Sub

End Class
