''' <summary>
''' Implements an on-screen numeric keypad form that builds a decimal number from button clicks or
''' keyboard keys and reports it to the caller through events. The text being edited lives in
''' _stringaNumero. Each editing routine (AggiungiCifra, AggiungiVirgola, RimuoviCarattere,
''' PositivoNegativo, Resetta) first rewrites that string and then assigns the valore property,
''' whose setter stores the number, redraws the display from the string and, once construction has
''' finished, raises valoreCambiato. There are two input modes: free entry with an optional comma
''' and sign, and a fixed two-decimal mode where each new digit shifts in from the right. Enter or
''' the Invio button raises valoreConfermato and closes the form, while any other close raises
''' annullamento from the FormClosed handler. Every handler catches its own exceptions and reports
''' them through VisualizzazioneMessaggi.MSG_ERR instead of passing them on.
''' </summary>
Public Class TastierinoNumericoNEW

#Region "Dichiarazioni"

    ''' <summary>
    ''' Created in the constructor with this form and its 374×362 design size, so the helper can
    ''' rescale the child controls; it is kept in a field so it lives as long as the form.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

    Private Const NOMEFORM = "TastierinoNumericoNEW"
    Private Const MSGPREFX As String = "????"

    Private Const INTESTAZIONE_MESSAGGI As String = "Informazione..."
    Private Const RICHIESTA_MESSAGGI As String = "Richiesta..."

    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing

    Private _chiamante As Object

    ''' <summary>
    ''' Horizontal and vertical offsets added to the rescaling margins when the form would sit
    ''' inside an MDI container; in the shown code they are always 0.
    ''' </summary>
    Private _offsetMDIX As Decimal
    Private _offsetMDIY As Decimal

    ''' <summary>
    ''' Raised once by the Invio path with the final number, whether percentage mode is on, and
    ''' whether the value applies to the single item (true) or the total (false).
    ''' </summary>
    Public Event valoreConfermato(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean)
    ''' <summary>
    ''' Raised by the valore setter on every edit after the constructor finishes, carrying the same
    ''' three values as valoreConfermato.
    ''' </summary>
    Public Event valoreCambiato(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean)

    ''' <summary>
    ''' Raised from FormClosed only when the form closes without a confirmation, which covers the
    ''' Cancella button as well as closing the window.
    ''' </summary>
    Public Event annullamento()

    ''' <summary>
    ''' Numeric value parsed from _stringaNumero; it is never computed on its own, so it always
    ''' follows the last assignment through the valore property.
    ''' </summary>
    Private _valore As Decimal = 0
    ''' <summary>
    ''' Text shown on the display and edited digit by digit. It uses ',' as the decimal separator
    ''' and may carry a leading '-' or a trailing ',' with no digits after it.
    ''' </summary>
    Private _stringaNumero As String = "0"

    ''' <summary>
    ''' Stays False while the constructor sets the initial value, so no valoreCambiato is raised
    ''' before the caller can attach handlers.
    ''' </summary>
    Private _notificaCambioValore As Boolean = False

    Private _consentiNegativi As Boolean = False
    Private _consentiVirgola As Boolean = False
    Private _consentiPercentuale As Boolean = False

    ''' <summary>
    ''' Upper limit on the digits after the comma in free-entry mode; the constructor accepts only 1
    ''' to 5 and otherwise keeps this default of 5.
    ''' </summary>
    Private _maxDecimaliConsentiti As Integer = 5

    ''' <summary>
    ''' Set by the Invio handler just before closing, so FormClosed can tell a confirmation from a
    ''' cancellation.
    ''' </summary>
    Private _valoreConfermato As Boolean = False
    ''' <summary>
    ''' While True, the first digit or comma key clears the initial value before typing, so typing
    ''' replaces the number instead of appending to it; any key that changes state clears the flag.
    ''' </summary>
    Private _cleanAtFirstClick As Boolean = True

    ''' <summary>
    ''' Fixed at construction. It forces a '-' onto the initial value and makes Resetta in
    ''' free-entry mode restore "-0" instead of "0".
    ''' </summary>
    Private _flagNumeroNegativo As Boolean = False
    Private _flagInPercentuale As Boolean = False
    Private _flagSuSingolo As Boolean = False

    ''' <summary>
    ''' When True, the display shows one '*' per character of _stringaNumero, so the sign and comma
    ''' are masked too.
    ''' </summary>
    Private _passwordMode As Boolean = False
    ''' <summary>
    ''' Fixed two-decimal mode: digits enter from the right (typing 1, 2, 3 gives 0,01 then 0,12
    ''' then 1,23) and the comma key is disabled.
    ''' </summary>
    Private _virgolaMobile As Boolean = False

    ''' <summary>
    ''' Callers inside the class must update _stringaNumero before assigning this property, because
    ''' the setter draws the display from that string and not from the number. Assigning valore to
    ''' itself is used to redraw and re-notify after a flag changes.
    ''' </summary>
    Public Property valore() As Decimal
        Get
            Return _valore
        End Get
        Set(ByVal value As Decimal)
            _valore = value
            ' In password mode the length of the masked text follows the string, not the number;
            ' for example "-12,5" shows five asterisks.
            If _passwordMode Then
                Dim stringa As String = ""
                For i = 1 To Len(_stringaNumero)
                    stringa &= "*"
                Next
                _lblDisplay.Text = stringa
            Else
                ' The '%' suffix is shown only outside password mode, so the percentage state is
                ' hidden while masking.
                If _flagInPercentuale Then
                    _lblDisplay.Text = _stringaNumero & "%"
                Else
                    _lblDisplay.Text = _stringaNumero
                End If
            End If

            ' The event carries the current percentage and single/total flags, so the flag toggles
            ' that reassign valore also report their new state here.
            If _notificaCambioValore Then
                RaiseEvent valoreCambiato(_valore, _flagInPercentuale, _flagSuSingolo)
            End If
        End Set
    End Property


#End Region

#Region "Costruttori"

    ''' <summary>
    ''' Short form for plain entry: it delegates with no forced sign, no percentage, variazioneMode
    ''' 0, password off and fixed two-decimal mode off. A maxDecimaliConsentiti of 0 leaves the
    ''' default limit of 5.
    ''' </summary>
    Public Sub New(ByVal caller As Form, ByVal descrizione As String, ByVal valoreIniziale As Decimal, Optional ByVal consentiNegativi As Boolean = False, Optional ByVal consentiVirgola As Boolean = False, Optional ByVal consentiPercentuale As Boolean = False, Optional ByVal maxDecimaliConsentiti As Integer = 0, Optional ByVal cleanAtFirstClick As Boolean = True)

        MyClass.New(caller, descrizione, valoreIniziale, consentiNegativi, consentiVirgola, consentiPercentuale, maxDecimaliConsentiti, False, False, 0, False, cleanAtFirstClick, False)

    End Sub


    ''' <summary>
    ''' Sets up the form, applies the mode options, then loads the initial value. Notification is
    ''' switched on only as the last step, so the initial value is drawn but not reported.
    ''' </summary>
    Public Sub New(ByVal caller As Form, ByVal descrizione As String, ByVal valoreIniziale As Decimal, ByVal consentiNegativi As Boolean, ByVal consentiVirgola As Boolean, ByVal consentiPercentuale As Boolean, ByVal maxDecimaliConsentiti As Integer, ByVal flagNumeroNegativo As Boolean, ByVal flagInPercentuale As Boolean, ByVal variazioneMode As Integer, ByVal passwordMode As Boolean, ByVal cleanAtFirstClick As Boolean, Optional ByVal virgolaMobile As Boolean = False)

        Try

            'inizializzazione sub componenti e GUI

            Call InitializeComponent()

            _chiamante = caller

            ' No MDI container is ever set here, so the form is always created as a top-level
            ' window.
            _contenitoreMDI = Nothing
            _offsetMDIX = 0
            _offsetMDIY = 0


            ' -- inizializzazione della dimensione e della posizione assoluta della
            ' -- form e delle sue componenti
            With Me
                .Width = 374
                .Height = 362
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New Point(325, 203)

                ' Because _contenitoreMDI was just set to Nothing, the Else branch runs and both
                ' offsets stay 0. These offsets are added to the title-height and border-width
                ' margins passed to GestioneRidimensionamentoForm next, together with a 1024×768
                ' reference size and the same 374×362 size set above.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' -- Gestione del ridmensionamento automatico degli elementi interni alla form
            ' -- il rapporto  di adattamento è indicato nel file di configurazione Libreria.INI
            'nel caso di form statica
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, _
                                                                1024, _
                                                                768, _
                                                                Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                                Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                                Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
                                                                Libreria_Impostazioni._VG_SCALING_offsetFonts, _
                                                                Libreria_Impostazioni._VG_SCALING_antisbordo, _
                                                                374, _
                                                                362)
            ' -- 

            If virgolaMobile Then
                ' Fixed two-decimal mode overrides the caller's choices: it turns off the comma
                ' key and password masking, fixes the limit at 2 decimals and always clears the
                ' initial value on the first key.
                _virgolaMobile = True
                consentiVirgola = False
                maxDecimaliConsentiti = 2
                passwordMode = False
                cleanAtFirstClick = True
            End If

            _flagNumeroNegativo = flagNumeroNegativo
            _flagInPercentuale = flagInPercentuale

            ' Mode 0 hides the single/total switch. Mode 1 shows it with "total" selected and mode
            ' 2 with "single" selected. Any other number changes nothing, so the controls keep
            ' their designer state and _flagSuSingolo stays False.
            Select Case variazioneMode
                Case 0
                    _btnFunzione01.Visible = False
                    _btnFunzione02.Visible = False
                    _lblSingolo.Visible = False
                    _lblTotale.Visible = False
                    _flagSuSingolo = False
                Case 1
                    _btnFunzione01.Visible = True
                    _btnFunzione02.Visible = True
                    _lblSingolo.Visible = False
                    _lblTotale.Visible = True
                    _flagSuSingolo = False
                Case 2
                    _btnFunzione01.Visible = True
                    _btnFunzione02.Visible = True
                    _lblSingolo.Visible = True
                    _lblTotale.Visible = False
                    _flagSuSingolo = True
            End Select

            _passwordMode = passwordMode

            _lblDescrizioneOperazione.Text = descrizione

            ' With no description the number is centred vertically in the display; otherwise it is
            ' pushed to the bottom, presumably leaving room for the description label.
            If descrizione = "" Then
                _lblDisplay.TextAlign = ContentAlignment.MiddleCenter
            Else
                _lblDisplay.TextAlign = ContentAlignment.BottomCenter
            End If

            If virgolaMobile Then
                ' Always produces two decimals in the current culture, for example 5 becomes
                ' "5,00" where the culture uses a comma. Starting from an already-formatted string
                ' keeps digit shifting consistent from the first key.
                _stringaNumero = Format(valoreIniziale, "0.00")
            Else
                ' Decimal.ToString uses the current culture, while the editing routines look for
                ' ',' as the separator, so a fractional initial value is editable only under a
                ' comma culture.
                _stringaNumero = valoreIniziale.ToString
            End If

            ' Assigned before the permission flags below; since _notificaCambioValore is still
            ' False, this only draws the display.
            valore = Decimal.Parse(_stringaNumero)

            _consentiNegativi = consentiNegativi
            _consentiVirgola = consentiVirgola
            _consentiPercentuale = consentiPercentuale

            ' Values outside 1..5 are ignored, so 0 or 9 both leave the limit at 5; with VB's
            ' non-short-circuit And both comparisons are always evaluated.
            If maxDecimaliConsentiti > 0 And maxDecimaliConsentiti < 6 Then
                _maxDecimaliConsentiti = maxDecimaliConsentiti
            End If

            If _flagNumeroNegativo Then
                ' Adds the sign only if it is missing. For example, an initial 3 becomes "-3" and
                ' valore -3, and an initial 0 shows "-0".
                If Not _stringaNumero.Contains("-") Then
                    _stringaNumero = "-" & _stringaNumero
                    valore = Decimal.Parse(_stringaNumero)
                End If
            End If

            _cleanAtFirstClick = cleanAtFirstClick

            ' From here on, every assignment to valore raises valoreCambiato.
            _notificaCambioValore = True

        Catch ex As Exception
            ' Any failure during setup is reported and swallowed, so the caller still receives a
            ' form object even if initialization stopped partway.
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub


#End Region

#Region "Evento di chiusura del forma"

    ''' <summary>
    ''' Runs after every kind of close, so cancellation is detected here rather than in the Cancella
    ''' handler. The managed-memory cleanup runs after the events, and its failure is turned into an
    ''' exception only so it reaches the same error report.
    ''' </summary>
    Private Sub TastierinoNumerico_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' False whenever the close did not go through _btnInvio_Click, because only that
            ' handler sets it.
            If Not _valoreConfermato Then
                RaiseEvent annullamento()
            End If

            If Not GestioneMemoria.Clean_GC() Then
                Throw New Exception(Libreria_Impostazioni.ERROR_CLEAR_HM)
            End If
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "Gestione pulsanti e input"

    ''' <summary>
    ''' Each digit handler follows the same pattern: on the first key since the form opened it
    ''' resets to zero (or "-0" / "0,00") and drops the flag, then appends the digit. So with an
    ''' initial 25, pressing 7 gives 7, not 257.
    ''' </summary>
    Private Sub _btn0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn0.Click

        Try
            If _cleanAtFirstClick Then
                Resetta()
                _cleanAtFirstClick = False
            End If
            AggiungiCifra("0")
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


    Private Sub _btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn1.Click

        Try
            If _cleanAtFirstClick Then
                Resetta()
                _cleanAtFirstClick = False
            End If
            AggiungiCifra("1")
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn2.Click
        Try
            If _cleanAtFirstClick Then
                Resetta()
                _cleanAtFirstClick = False
            End If
            AggiungiCifra("2")
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _btn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn3.Click
        Try
            If _cleanAtFirstClick Then
                Resetta()
                _cleanAtFirstClick = False
            End If
            AggiungiCifra("3")
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _btn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn4.Click
        Try
            If _cleanAtFirstClick Then
                Resetta()
                _cleanAtFirstClick = False
            End If
            AggiungiCifra("4")
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _btn5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn5.Click
        Try
            If _cleanAtFirstClick Then
                Resetta()
                _cleanAtFirstClick = False
            End If
            AggiungiCifra("5")
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _btn6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn6.Click
        Try
            If _cleanAtFirstClick Then
                Resetta()
                _cleanAtFirstClick = False
            End If
            AggiungiCifra("6")
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _btn7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn7.Click
        Try
            If _cleanAtFirstClick Then
                Resetta()
                _cleanAtFirstClick = False
            End If
            AggiungiCifra("7")
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _btn8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn8.Click
        Try
            If _cleanAtFirstClick Then
                Resetta()
                _cleanAtFirstClick = False
            End If
            AggiungiCifra("8")
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _btn9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn9.Click
        Try
            If _cleanAtFirstClick Then
                Resetta()
                _cleanAtFirstClick = False
            End If
            AggiungiCifra("9")
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Goes through the first-click reset like a digit, so with an initial 25 pressing the comma
    ''' key gives "0," instead of "25,".
    ''' </summary>
    Private Sub _btnPunto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnPunto.Click
        Try
            If _cleanAtFirstClick Then
                Resetta()
                _cleanAtFirstClick = False
            End If
            AggiungiVirgola()
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Drops the first-click flag before resetting, so digits typed afterwards append to the zero
    ''' instead of triggering a second reset.
    ''' </summary>
    Private Sub _btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnReset.Click
        Try
            If _cleanAtFirstClick Then
                _cleanAtFirstClick = False
            End If
            Resetta()
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Only drops the first-click flag without resetting, so the sign change applies to the initial
    ''' value and later digits append to it.
    ''' </summary>
    Private Sub _btnNegativo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnNegativo.Click
        Try
            If _cleanAtFirstClick Then
                _cleanAtFirstClick = False
            End If
            PositivoNegativo()
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Like the sign key, this edits the initial value itself: with an initial 250, backspace gives
    ''' 25 and a following 1 gives 251.
    ''' </summary>
    Private Sub _btnC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnC.Click
        Try
            If _cleanAtFirstClick Then
                _cleanAtFirstClick = False
            End If
            RimuoviCarattere()
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Dropping the first-click flag happens even when percentages are not allowed, so pressing
    ''' this key always makes later digits append to the initial value.
    ''' </summary>
    Private Sub _btnPercentuale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnPercentuale.Click
        Try
            If _cleanAtFirstClick Then
                _cleanAtFirstClick = False
            End If
            If Not _consentiPercentuale Then
                Exit Sub
            End If
            _flagInPercentuale = Not _flagInPercentuale
            ' Reassigning the same value redraws the display with or without the '%' suffix and
            ' notifies the caller of the new percentage state.
            valore = valore
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Selects "single" mode; the labels work as an indicator of which of the two modes is active.
    ''' </summary>
    Private Sub _btnFunzione01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnFunzione01.Click
        Try
            _lblSingolo.Visible = True
            _lblTotale.Visible = False
            _flagSuSingolo = True
            ' Reassigning the unchanged value raises valoreCambiato with _flagSuSingolo now True.
            valore = valore
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnFunzione02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnFunzione02.Click
        Try
            _lblSingolo.Visible = False
            _lblTotale.Visible = True
            _flagSuSingolo = False
            ' Same refresh as the "single" button, now reporting _flagSuSingolo False.
            valore = valore
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnInvio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnInvio.Click
        Try
            ' The event is raised before the confirmation flag is set and before closing. If a
            ' handler throws, the catch reports it, the form stays open and a later close will
            ' still raise annullamento.
            RaiseEvent valoreConfermato(valore, _flagInPercentuale, _flagSuSingolo)
            _valoreConfermato = True
            ' Closing triggers FormClosed, which now sees the flag set and skips annullamento.
            Me.Close()
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCancella.Click
        Try
            ' Cancellation is signalled indirectly: FormClosed raises annullamento because
            ' _valoreConfermato is still False.
            Me.Close()
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one digit according to the mode, silently ignoring it once a length or decimal limit
    ''' is reached, and then pushes the new string through valore.
    ''' </summary>
    Private Sub AggiungiCifra(ByVal cifra As String)
        Try
            ' Sign is read from the text, not from valore, because "-0" parses to zero but must
            ' stay negative on screen.
            Dim flagIsNumeroNegativo As Boolean = _stringaNumero.Contains("-")
            If _virgolaMobile Then
                If flagIsNumeroNegativo Then
                    If Len(_stringaNumero) < 14 Then
                        ' Shifts the absolute value one place left and adds the digit as
                        ' hundredths, then puts the sign back. For example -1,23 with digit 4
                        ' gives 12,30 + 0,04 = 12,34, shown as "-12,34".
                        _stringaNumero = "-" & Format((Math.Abs(valore) * 10) + (CDec(cifra) / 100), "0.00")
                        valore = Decimal.Parse(_stringaNumero)
                    End If
                Else
                    ' One character less than the negative limit because there is no sign;
                    ' "999999999,99" (12 chars) still accepts a digit, but the 13-character result
                    ' accepts no more.
                    If Len(_stringaNumero) < 13 Then
                        _stringaNumero = Format((valore * 10) + (CDec(cifra) / 100), "0.00")
                        valore = Decimal.Parse(_stringaNumero)
                    End If
                End If
            Else
                Dim nCifreSenzaSegno As Integer
                If _stringaNumero.Contains(",") Then
                    ' IndexOf is zero-based and Mid is one-based, so +2 starts at the character
                    ' after the comma. For example "12,34" gives IndexOf 2, Mid from 4, "34",
                    ' which counts as 2 decimals.
                    Dim len_decimali As Integer = Len(Mid(_stringaNumero, _stringaNumero.IndexOf(",") + 2))
                    If len_decimali < _maxDecimaliConsentiti Then
                        _stringaNumero &= cifra
                        valore = Decimal.Parse(_stringaNumero)
                    End If
                Else
                    ' Counts integer digits only, excluding the sign.
                    nCifreSenzaSegno = Len(_stringaNumero)
                    If flagIsNumeroNegativo Then
                        nCifreSenzaSegno -= 1
                    End If
                    ' A lone zero is dropped before appending, so "0" followed by 7 becomes "7"
                    ' and "-0" becomes "-7", avoiding leading zeros. The count was taken before
                    ' the drop and still reads 1.
                    If nCifreSenzaSegno = 1 Then
                        If flagIsNumeroNegativo Then
                            If Mid(_stringaNumero, 2, 1) = "0" Then
                                _stringaNumero = Mid(_stringaNumero, 1, Len(_stringaNumero) - 1)
                            End If
                        Else
                            If Mid(_stringaNumero, 1, 1) = "0" Then
                                _stringaNumero = Mid(_stringaNumero, 1, Len(_stringaNumero) - 1)
                            End If
                        End If
                    End If
                    ' Caps the integer part at 10 digits: "123456789" accepts one more digit, and
                    ' the 10-digit result accepts no more.
                    If nCifreSenzaSegno < 10 Then
                        _stringaNumero &= cifra
                        valore = Decimal.Parse(_stringaNumero)
                    End If
                End If
            End If
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the last typed character. In fixed two-decimal mode this is done arithmetically, and
    ''' when the result would be empty it falls back to Resetta.
    ''' </summary>
    Private Sub RimuoviCarattere()
        Try
            Dim flagIsNumeroNegativo As Boolean = _stringaNumero.Contains("-")
            If _virgolaMobile Then
                If valore = 0 Then
                    Resetta()
                    Exit Sub
                End If
                ' Shifts the number one place right and drops the last hundredth. For example
                ' 12,34 becomes trunc(123,4) = 123, then /100 = 1,23. The sign is carried by the
                ' arithmetic, so -12,34 becomes -1,23.
                _stringaNumero = Format(Math.Truncate(valore * 10) / 100, "0.00")
                valore = Decimal.Parse(_stringaNumero)
            Else
                If flagIsNumeroNegativo Then
                    ' "-5" has one digit left, so removing it resets the number instead of leaving
                    ' a bare "-", which could not be parsed.
                    If Len(_stringaNumero) = 2 Then
                        Resetta()
                    ElseIf Len(_stringaNumero) > 2 Then
                        ' A trailing comma can be removed this way too, for example "12," becomes
                        ' "12".
                        _stringaNumero = Mid(_stringaNumero, 1, Len(_stringaNumero) - 1)
                        valore = Decimal.Parse(_stringaNumero)
                    End If
                Else
                    If Len(_stringaNumero) = 1 Then
                        ' The last remaining digit is never removed directly; Resetta puts back
                        ' "0", or "-0" when the form was opened with a forced sign.
                        Resetta()
                    ElseIf Len(_stringaNumero) > 1 Then
                        _stringaNumero = Mid(_stringaNumero, 1, Len(_stringaNumero) - 1)
                        valore = Decimal.Parse(_stringaNumero)

                    End If
                End If
            End If
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the comma only when the caller allowed decimals and only once; in fixed two-decimal
    ''' mode the constructor has turned it off.
    ''' </summary>
    Private Sub AggiungiVirgola()
        Try
            If Not _consentiVirgola Then
                Exit Sub
            End If
            Dim isVirgolaPresente As Boolean = _stringaNumero.Contains(",")
            If Not isVirgolaPresente Then
                _stringaNumero &= ","
                ' The number is parsed with the comma stripped, so "12," is read as 12 while the
                ' display keeps "12,"; the next digit then becomes the first decimal, giving
                ' "12,5".
                valore = Decimal.Parse(Replace(_stringaNumero, ",", ""))
            End If

        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Restores the empty state for the current mode. Fixed two-decimal mode always restores "0,00"
    ''' in the current culture, while free-entry mode restores "-0" or "0" according to the sign
    ''' forced at construction, not the sign the user last toggled.
    ''' </summary>
    Private Sub Resetta()
        Try
            If _virgolaMobile Then
                If _flagNumeroNegativo Then
                    _stringaNumero = Format(0, "0.00")
                    valore = Decimal.Parse(_stringaNumero)
                Else
                    _stringaNumero = Format(0, "0.00")
                    valore = Decimal.Parse(_stringaNumero)
                End If
            Else
                If _flagNumeroNegativo Then
                    _stringaNumero = "-0"
                    valore = Decimal.Parse(_stringaNumero)

                Else
                    _stringaNumero = "0"
                    valore = Decimal.Parse(_stringaNumero)
                End If
            End If
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub


    ''' <summary>
    ''' Toggles a leading minus when negatives are allowed; it works on the text, so zero can be
    ''' flipped to "-0" and later digits stay negative.
    ''' </summary>
    Private Sub PositivoNegativo()
        Try
            If Not _consentiNegativi Then
                Exit Sub
            End If
            Dim isNegativo As Boolean = _stringaNumero.Contains("-")
            If isNegativo Then
                ' Removes every '-' in the string. Since the string holds at most the leading
                ' sign, this clears the negative state.
                _stringaNumero = Replace(_stringaNumero, "-", "")
            Else
                _stringaNumero = "-" & _stringaNumero
            End If

            valore = Decimal.Parse(_stringaNumero)

        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


#End Region

#Region "Gestione input da tastiera"

    ''' <summary>
    ''' Wired to KeyDown of the form and of every button, so keystrokes are handled whichever
    ''' control has focus. Each key calls the matching click handler with Nothing arguments, which
    ''' is safe because none of those handlers reads sender or e.
    ''' </summary>
    Private Sub GestionePressioneTasti(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, _
                                                                                                                                _btn0.KeyDown, _
                                                                                                                                _btn1.KeyDown, _
                                                                                                                                _btn2.KeyDown, _
                                                                                                                                _btn3.KeyDown, _
                                                                                                                                _btn4.KeyDown, _
                                                                                                                                _btn5.KeyDown, _
                                                                                                                                _btn6.KeyDown, _
                                                                                                                                _btn7.KeyDown, _
                                                                                                                                _btn8.KeyDown, _
                                                                                                                                _btn9.KeyDown, _
                                                                                                                                _btnCancella.KeyDown, _
                                                                                                                                _btnC.KeyDown, _
                                                                                                                                _btnReset.KeyDown, _
                                                                                                                                _btnInvio.KeyDown, _
                                                                                                                                _btnPercentuale.KeyDown, _
                                                                                                                                _btnFunzione01.KeyDown, _
                                                                                                                                _btnFunzione02.KeyDown, _
                                                                                                                                _btnNegativo.KeyDown, _
                                                                                                                                _btnPunto.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.D0, Keys.NumPad0
                    _btn0_Click(Nothing, Nothing)
                Case Keys.D1, Keys.NumPad1
                    _btn1_Click(Nothing, Nothing)
                Case Keys.D2, Keys.NumPad2
                    _btn2_Click(Nothing, Nothing)
                Case Keys.D3, Keys.NumPad3
                    _btn3_Click(Nothing, Nothing)
                Case Keys.D4, Keys.NumPad4
                    _btn4_Click(Nothing, Nothing)
                Case Keys.D5, Keys.NumPad5
                    _btn5_Click(Nothing, Nothing)
                Case Keys.D6, Keys.NumPad6
                    _btn6_Click(Nothing, Nothing)
                Case Keys.D7, Keys.NumPad7
                    _btn7_Click(Nothing, Nothing)
                Case Keys.D8, Keys.NumPad8
                    _btn8_Click(Nothing, Nothing)
                Case Keys.D9, Keys.NumPad9
                    _btn9_Click(Nothing, Nothing)
                ' Both the numpad decimal key and the main period key enter the comma separator.
                Case Keys.Decimal, Keys.OemPeriod
                    _btnPunto_Click(Nothing, Nothing)
                Case Keys.Back
                    _btnC_Click(Nothing, Nothing)
                Case Keys.Delete
                    _btnReset_Click(Nothing, Nothing)
                ' Only the numpad minus key toggles the sign; the main-keyboard minus is not
                ' mapped.
                Case Keys.Subtract
                    _btnNegativo_Click(Nothing, Nothing)
                ' Page Up and Page Down are matched and deliberately do nothing; any key not
                ' listed, such as Escape, is also ignored.
                Case Keys.Prior

                Case Keys.Next

                Case Keys.Return
                    _btnInvio_Click(Nothing, Nothing)
            End Select
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Whenever the form or any button gains focus, focus moves to _btnInvio, so a clicked button
    ''' does not keep the focus and keystrokes keep arriving through the handler above.
    ''' </summary>
    Private Sub FocusOnInvio(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus, _
                                                                                            _btn0.GotFocus, _
                                                                                            _btn1.GotFocus, _
                                                                                            _btn2.GotFocus, _
                                                                                            _btn3.GotFocus, _
                                                                                            _btn4.GotFocus, _
                                                                                            _btn5.GotFocus, _
                                                                                            _btn6.GotFocus, _
                                                                                            _btn7.GotFocus, _
                                                                                            _btn8.GotFocus, _
                                                                                            _btn9.GotFocus, _
                                                                                            _btnCancella.GotFocus, _
                                                                                            _btnC.GotFocus, _
                                                                                            _btnReset.GotFocus, _
                                                                                            _btnInvio.GotFocus, _
                                                                                            _btnPercentuale.GotFocus, _
                                                                                            _btnFunzione01.GotFocus, _
                                                                                            _btnFunzione02.GotFocus, _
                                                                                            _btnNegativo.GotFocus, _
                                                                                            _btnPunto.GotFocus
        Try
            _btnInvio.Focus()
        Catch ex As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

#End Region

End Class
