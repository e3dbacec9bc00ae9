''' <summary>
''' A modal-style numeric keypad form for typing a PIN or password of up to a set number of digits,
''' from on-screen buttons or the physical keyboard. Every edit goes through the PWD property, which
''' raises valoreCambiato once the constructor has enabled notification. Three timers share the
''' field state: one blinks the cursor character, one redraws the masked display from the current
''' string and visibility flags, and one turns off temporary unmasking. Confirming raises
''' valoreConfermato and then closes the form. Any other close raises annullamento instead.
''' </summary>
Public Class TastierinoNumericoPWD
    ''' <summary>
    ''' Created in the constructor with a 1024x768 reference resolution and a 374x362 design size,
    ''' so the form's controls can be scaled to the actual screen.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing
    Const NOMEFORM As String = "TastierinoNumericoPWD"
    Const MSGPREFX As String = "????"
    ' Variabili per la gestione MDI
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    ' Questo serve ad aggiungere un pò di scalin internd quando si apre in modalità MDI
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing
    ' Definizione di eventi per la restituzione del valore
    Public Event valoreConfermato(ByVal password As String)
    Public Event valoreCambiato(ByVal password As String)
    Public Event annullamento()

    ' Proprietà per rappresentare la stringa
    Private _stringaPWD As String = ""
    ''' <summary>
    ''' Edits update _stringaPWD and then assign it back through this setter, solely to raise
    ''' valoreCambiato. During the constructor _notificaCambioValore is still False, so loading the
    ''' initial value raises nothing.
    ''' </summary>
    Public Property PWD() As String
        Get
            Return _stringaPWD
        End Get
        Set(ByVal value As String)
            _stringaPWD = value
            ' Notifica all'utente che il valore è cambiato solo se non è il chiamano stesso
            If _notificaCambioValore Then RaiseEvent valoreCambiato(_stringaPWD)
        End Set
    End Property

    ' Timer per il refresh del display e per la resettazione dell'ultimo carattere
    Private Sub _timerREFRESH_Tick(sender As Object, e As System.EventArgs) Handles _timerREFRESH.Tick
        ' Rebuilds the label text on each tick from the string, the cursor and the visibility
        ' flags, with eleven leading spaces as padding. With "1234", max 10 and the cursor
        ' visible, last-digit mode shows the padding plus "***4_"; masked mode shows "****_".
        Try
            Dim _sFasull As String = "           "
            Dim _cursoreMostrato As String

            _cursoreMostrato = ""
            ' The blinking cursor is appended only while there is room for another digit. At the
            ' maximum length the display ends on the last character.
            If Len(_stringaPWD) < _lunghezzaMassima Then
                _cursoreMostrato = _cursore
            End If
            ' Full reveal needs both the local flag set by the minus key and the global
            ' permission; if either is False the code falls through to the next mode.
            If _vediTutto And _VG_TASTIERINOPWD_SeeAll Then
                _lblDisplay.Text = _sFasull + _stringaPWD + _cursoreMostrato
            ElseIf _vediUltimaCifra And _VG_TASTIERINOPWD_LastChar Then
                If Len(_stringaPWD) > 0 Then
                    _lblDisplay.Text = _sFasull _
                                        + New String("*"c, Len(_stringaPWD) - 1) _
                                        + Mid(_stringaPWD, Len(_stringaPWD), 1) + _cursoreMostrato
                Else
                    _lblDisplay.Text = _sFasull + _cursoreMostrato
                End If
            Else
                _lblDisplay.Text = _sFasull + New String("*"c, Len(_stringaPWD)) + _cursoreMostrato
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Fires once after the most recent reveal or digit entry. It clears both reveal flags so the
    ''' next refresh tick masks everything again, then stops itself until re-armed.
    ''' </summary>
    Private Sub _timerLASTCHAR_Tick(sender As Object, e As System.EventArgs) Handles _timerLASTCHAR.Tick
        Try
            _vediTutto = False
            _vediUltimaCifra = False
            _timerLASTCHAR.Enabled = False
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private _cursore As String = " "
    ''' <summary>
    ''' Toggles between underscore and space so the refresh timer draws a blinking cursor. Any other
    ''' value would stop the blinking, but only these two are ever assigned.
    ''' </summary>
    Private Sub _timerCURSORE_Tick(sender As Object, e As System.EventArgs) Handles _timerCURSORE.Tick
        Try
            Select Case _cursore
                Case "_"
                    _cursore = " "
                Case " "
                    _cursore = "_"
            End Select
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Sets size, font and position, builds the rescaler, and shows the description. It stores the
    ''' maximum length before truncating the initial value with it, for example "123456789012" with
    ''' max 10 becomes "1234567890". Change notification is enabled as the very last step, so the
    ''' caller gets no valoreCambiato for the starting value.
    ''' </summary>
    Public Sub New(ByVal caller As Form, _
                   ByVal descrizione As String, _
                   ByVal valoreIniziale As String, _
                   ByVal lunghezzaMassima As Byte, _
                   ByVal cleanAtFirstClick As Boolean)

        MyBase.New()
        Try

            Me.InitializeComponent()
            '-----------------------------------------------------------
            ' Gestione delle variabili normali per l'aggiormanento 
            '-----------------------------------------------------------
            _chiamante = caller
            ' FULL SCREEN
            _contenitoreMDI = Nothing
            Me._offsetMDIX = Nothing
            Me._offsetMDIY = Nothing
            ' Aggiorniamo i controlli
            With Me
                .Width = 374
                .Height = 362
                ' Font difficile da passare ad un form per scripting esterno
                .Font = New Font(.Font.FontFamily, 8.25D, .Font.Style)
                .Location = New Point(325, 203)
                ' _contenitoreMDI was set to Nothing just above, so here the Else branch runs and
                ' both offsets stay at zero.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = Nothing
                    ._offsetMDIY = Nothing
                End If
            End With
            ' Inizializzazione della classe per il ridimensionamento dei componenti
            ' defaultWidth = 1024
            ' defaultHeight = 768
            _CLSrescaleForm = New GestioneRidimensionamentoForm( _
                                    CType(Me, Control), _
                                    1024, 768, _VG_SCALING_titoloHeightFTW + Me._offsetMDIY, _VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 374, 362)

            If _VG_errMode = Values.ErrorMode.DEBUG Then
            End If
            ' ----------------------------------------------------------------------
            ' Descrizione operazione
            ' ----------------------------------------------------------------------
            _lblDescrizioneOperazione.Text = descrizione
            ' With no description the digits are centred vertically in the display. Otherwise they
            ' are pushed to the bottom, leaving the upper area to the description label.
            If descrizione = "" Then
                _lblDisplay.TextAlign = ContentAlignment.MiddleLeft
            Else
                _lblDisplay.TextAlign = ContentAlignment.BottomLeft
            End If

            ' ----------------------------------------------------------------------
            ' Dimensione massima della PWD da inserire
            ' ----------------------------------------------------------------------
            _lunghezzaMassima = lunghezzaMassima

            ' ----------------------------------------------------------------------
            ' Inizializzazione con valore iniziale
            ' ----------------------------------------------------------------------
            PWD = Mid$(valoreIniziale, 1, _lunghezzaMassima)

            ' ----------------------------------------------------------------------
            ' Al primo click resetta il display
            ' ----------------------------------------------------------------------
            _cleanAtFirstClick = cleanAtFirstClick

            ' ----------------------------------------------------------------------
            ' Notifica all'utente che il valore è cambiato
            ' ----------------------------------------------------------------------
            _notificaCambioValore = True


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private _notificaCambioValore As Boolean = False
    Private _valoreConfermato As Boolean = False
    ''' <summary>
    ''' Closing by any route, whether the cancel button, the window's close box or Close after
    ''' confirmation, ends here. The _valoreConfermato flag decides whether a cancellation is
    ''' reported.
    ''' </summary>
    Private Sub TastierinoNumerico_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            If Not _valoreConfermato Then
                RaiseEvent annullamento()
            End If
            ' Clean_GC returning False becomes an exception, so it is reported through the same
            ' error display as the other handlers.
            If Not GestioneMemoria.Clean_GC() Then Throw New Exception(ERROR_CLEAR_HM)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' When True, the first digit replaces the initial value instead of appending to it. The C and
    ''' Reset buttons clear this flag, so after them digits are appended.
    ''' </summary>
    Private _cleanAtFirstClick As Boolean = True
    Private _lunghezzaMassima As Byte = 10
    ''' <summary>
    ''' Digit buttons share one handler, and the keyboard handler reuses it by passing the matching
    ''' button as sender.
    ''' </summary>
    Private Sub _btnNUMERO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn1.Click, _btn2.Click, _btn3.Click, _btn4.Click, _btn5.Click, _btn6.Click, _btn7.Click, _btn8.Click, _btn9.Click, _btn0.Click
        Try
            If _cleanAtFirstClick Then
                Me.Resetta()
                _cleanAtFirstClick = False
            End If
            If Not IsNothing(sender) Then
                Dim _varControllo As String
                _varControllo = CType(sender, Control).Name
                If _varControllo <> "" Then
                    ' The digit is taken from the fifth character of the control name, so "_btn7"
                    ' yields "7". Renaming the buttons would change what gets entered.
                    Me.AggiungiCifra(Mid$(_varControllo, 5, 1))
                End If
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private Sub _btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnReset.Click
        Try
            If _cleanAtFirstClick Then
                _cleanAtFirstClick = False
            End If
            Me.Resetta()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private Sub _btnC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnC.Click
        Try
            ' Backspace on an untouched initial value removes its last character rather than
            ' clearing it, because the first-click reset is switched off before deletion.
            If _cleanAtFirstClick Then
                _cleanAtFirstClick = False
            End If
            Me.RimuoviCarattere()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private _vediTutto As Boolean = False
    Private _vediUltimaCifra As Boolean = False
    ''' <summary>
    ''' The minus button, or Subtract on the keypad, reveals the full string. Disabling and
    ''' re-enabling the timer restarts its interval, so each press gives a full reveal period.
    ''' </summary>
    Private Sub _btnNegativo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnNegativo.Click
        Try
            _vediTutto = True
            _timerLASTCHAR.Enabled = False
            _timerLASTCHAR.Enabled = True

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private Sub _btnInvio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnInvio.Click
        Try
            ' The event is raised before the flag is set and the form is closed. FormClosed then
            ' sees _valoreConfermato as True and does not also raise annullamento.
            RaiseEvent valoreConfermato(PWD)
            _valoreConfermato = True
            Me.Close()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private Sub _btnCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCancella.Click
        Try
            ' Only closes the form. Because _valoreConfermato is still False, FormClosed reports
            ' the cancellation.
            Me.Close()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private Sub AggiungiCifra(ByVal cifra As String)
        Try
            ' Digits beyond the maximum length are silently ignored. Nothing is raised and the
            ' last-digit reveal timer is not restarted.
            If Len(_stringaPWD) < _lunghezzaMassima Then
                _vediUltimaCifra = True
                _timerLASTCHAR.Enabled = False
                _timerLASTCHAR.Enabled = True
                _stringaPWD += cifra
                PWD = _stringaPWD
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private Sub RimuoviCarattere()
        Try
            ' A single character is cleared through Resetta. Longer strings lose their last
            ' character, and an empty string is left as it is.
            If Len(_stringaPWD) = 1 Then
                Me.Resetta()
            ElseIf Len(_stringaPWD) > 1 Then
                _stringaPWD = Mid$(_stringaPWD, 1, Len(_stringaPWD) - 1)
                PWD = _stringaPWD
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Empties the value and raises valoreCambiato with an empty string once notification is
    ''' enabled.
    ''' </summary>
    Private Sub Resetta()
        Try
            _stringaPWD = ""
            PWD = _stringaPWD
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Attached to the form and to every button, so keystrokes act the same wherever focus sits.
    ''' Handlers called with a Nothing sender ignore it, while digits pass the real button so its
    ''' name can be parsed.
    ''' </summary>
    Private Sub GestionePressioneTasti(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, _
                                                                                                                    _btn1.KeyDown, _btn2.KeyDown, _btn3.KeyDown, _
                                                                                                                    _btn4.KeyDown, _btn5.KeyDown, _btn6.KeyDown, _
                                                                                                                    _btn7.KeyDown, _btn8.KeyDown, _btn9.KeyDown, _
                                                                                                                    _btn0.KeyDown, _btnInvio.KeyDown, _btnCancella.KeyDown, _
                                                                                                                    _btnReset.KeyDown, _btnNegativo.KeyDown, _btnC.KeyDown
        Try
            ' Se viene premuto un tasto qualunque ed il focus e' su uno qualunque dei pulsanti lo simulo con il rispettivo pulsante a video
            Select Case e.KeyCode
                Case Keys.Return
                    ' Conferma 
                    _btnInvio_Click(Nothing, Nothing)
                Case Keys.D0, Keys.NumPad0
                    Me._btnNUMERO_Click(_btn0, Nothing)
                Case Keys.D1, Keys.NumPad1
                    Me._btnNUMERO_Click(_btn1, Nothing)
                Case Keys.D2, Keys.NumPad2
                    Me._btnNUMERO_Click(_btn2, Nothing)
                Case Keys.D3, Keys.NumPad3
                    Me._btnNUMERO_Click(_btn3, Nothing)
                Case Keys.D4, Keys.NumPad4
                    Me._btnNUMERO_Click(_btn4, Nothing)
                Case Keys.D5, Keys.NumPad5
                    Me._btnNUMERO_Click(_btn5, Nothing)
                Case Keys.D6, Keys.NumPad6
                    Me._btnNUMERO_Click(_btn6, Nothing)
                Case Keys.D7, Keys.NumPad7
                    Me._btnNUMERO_Click(_btn7, Nothing)
                Case Keys.D8, Keys.NumPad8
                    Me._btnNUMERO_Click(_btn8, Nothing)
                Case Keys.D9, Keys.NumPad9
                    Me._btnNUMERO_Click(_btn9, Nothing)
                ' Decimal separators and the page keys fall through with no effect. Any key not
                ' listed is ignored as well.
                Case Keys.OemPeriod, Keys.Decimal
                    ' Nulla da fare: il separatore decimale non è concesso
                    Exit Select
                Case Keys.Back
                    ' elimino il carattere
                    Me._btnC_Click(Nothing, Nothing)
                Case Keys.Delete
                    ' Svuota display
                    Me._btnReset_Click(Nothing, Nothing)
                Case Keys.Subtract
                    ' Vede la stringa per intero
                    Me._btnNegativo_Click(Nothing, Nothing)
                Case Keys.PageUp
                    ' Niente da fare

                Case Keys.PageDown
                    ' Niente da fare

            End Select
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Whenever the form or any button gains focus, focus is moved to the confirm button. No other
    ''' button stays highlighted as the focused control, and key presses still reach
    ''' GestionePressioneTasti through the confirm button's KeyDown.
    ''' </summary>
    Private Sub FocusOnInvio(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    Me.GotFocus, _
    _btnInvio.GotFocus, _btnCancella.GotFocus, _
    _btn0.GotFocus, _btn1.GotFocus, _btn2.GotFocus, _btn3.GotFocus, _
    _btn4.GotFocus, _btn5.GotFocus, _btn6.GotFocus, _btn7.GotFocus, _
    _btn8.GotFocus, _btn9.GotFocus, _
    _btnReset.GotFocus, _btnNegativo.GotFocus, _btnC.GotFocus

        Try
            _btnInvio.Focus()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

End Class
