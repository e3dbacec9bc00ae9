' Provides an operator form for a cash device, whose operations are reached through
' DISPOSITIVO_SafePay: reading the cash count, opening the cover, setting the cassette state,
' transferring notes, dispensing and depositing. The constructor sizes the form and centres it on
' a 1024x768 reference, attaches it to an MDI container when one is given, builds the resizing
' helper, sets the title and then calls AGGIORNA_DATI. The device buttons call one SafePay
' function each and show the returned integer code in hexadecimal in _lblERR; dispense and deposit
' also treat zero as success. Dispensing first collects an amount from a modal numeric keypad,
' whose events fill two buffer fields that the click handler reads after ShowDialog returns. The
' change sub-form opens modally and is held in one field, which also keeps a second instance from
' opening. Every event handler catches its exceptions and passes them to the shared error display
' instead of letting them escape.
Imports ElriTor
Imports LibreriaRegistratori

Public Class B041_DispositivoSafePay

#Region "Variabili"
    ''' <summary>
    ''' Resizing helper, created near the end of the constructor and disposed in FormClosed, so it
    ''' is Nothing before construction reaches it and after the form closes.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "B041_DispositivoSafePay"
    Private Const MSGPREFX As String = "XXXX"
    ''' <summary>
    ''' Width and height are used twice: to size the form in the constructor and as the design size
    ''' passed to the resizing helper.
    ''' </summary>
    Private Const _formWidth As Integer = 672
    Private Const _formHeight As Integer = 412
    Private Const _titleBar As String = "GESTIONE Dispositivo SafePay..."

    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' Offsets are forced to 0 when no MDI container is given, so they add to the title and border
    ''' values only when the form is hosted.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

    ''' <summary>
    ''' Set only while the change sub-form is shown modally; the two handlers that open it exit
    ''' early when it is not Nothing.
    ''' </summary>
    Private WithEvents _formDispositivoSafePayChange As B042_DispositivoSafePayChange
#End Region


#Region "New e gestione del caricamento e della chiusura del form"
    ''' <summary>
    ''' InitializeComponent must run before any other step, because later steps touch controls such
    ''' as _lblOUTPUT and _lblERR that it creates.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        Try
            'Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX      'offsetMDIX vale 0 se la maschera NON e` contenuta nell'MDI, maggiore di 0 se la maschera e` contenuta nell'MDI
            _offsetMDIY = offsetMDIY      'offsetMDIY vale 0 se la maschera NON e` contenuta nell'MDI, maggiore di 0 se la maschera e` contenuta nell'MDI

            With Me
                .Width = _formWidth
                .Height = _formHeight

                ' Rebuilds the font at 8.25 points, keeping its family and style.
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)

                ' Centres on a fixed 1024x768 reference, not on the real screen: with 672x412 the
                ' form is placed at (176, 178).
                .Location = New Point(CInt((1024 - .Width) / 2), CInt((768 - .Height) / 2))     '768

                '***************************************************************************************************************************************
                'PER IL MOMENTO LE CHIUDO IN "If Not IsNothing(...)" cosi cmq funzionano in tutti i casi
                'In MDIParent bisogna settare il form contenitore nella gestione MDI.
                If Not IsNothing(._contenitoreMDI) Then
                    ' Setting MdiParent makes this form a child window of the container.
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without a container the offsets are cleared, so the resizing helper built
                    ' next gets only the base title and border values from Libreria_Impostazioni.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
                '***************************************************************************************************************************************

            End With

            'Setto le impostazioni per il corretto ridimenzionamento
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _
                                                                Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                                Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                                Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
                                                                Libreria_Impostazioni._VG_SCALING_offsetFonts, _
                                                                Libreria_Impostazioni._VG_SCALING_antisbordo, _
                                                                _formWidth, _
                                                                _formHeight)

            ' Runs after the resizing helper exists, so the form is fully configured before images
            ' and texts are loaded.
            CaricaImmagini()

            CaricaTesti()

            ' The output and error labels become visible only when the error mode is 144 or 800.
            ' In other modes the handlers still write to them, but the text stays hidden.
            If Libreria_Impostazioni._VG_errMode = 144 Or Libreria_Impostazioni._VG_errMode = 800 Then
                _lblOUTPUT.Visible = True
                _lblERR.Visible = True
            End If

            ' AGGIORNA_DATI is public, so the caller can run the same refresh again after
            ' construction.
            Call AGGIORNA_DATI()

        Catch ex As Exception
            ' A failure in any step is shown but not rethrown, so the caller still receives the
            ' form object even if part of the setup did not complete.
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                Libreria_Impostazioni._VG_errRoot, _
                                                                "", _
                                                                "", _
                                                                Libreria_Impostazioni._VG_errMode), _
                                                                True)
        End Try

    End Sub


    Private Sub CaricaImmagini()
        Try
            With Me
            End With

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                Libreria_Impostazioni._VG_errRoot, _
                                                                "", _
                                                                "", _
                                                                Libreria_Impostazioni._VG_errMode), _
                                                                True)
        End Try
    End Sub
    ''' <summary>
    ''' The title is shown with three leading spaces in front of the fixed title text.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   " & _titleBar
            End With

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                Libreria_Impostazioni._VG_errRoot, _
                                                                "", _
                                                                "", _
                                                                Libreria_Impostazioni._VG_errMode), _
                                                                True)
        End Try

    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                Libreria_Impostazioni._VG_errRoot, _
                                                                "", _
                                                                "", _
                                                                Libreria_Impostazioni._VG_errMode), _
                                                                True)
        End Try
    End Sub

    ''' <summary>
    ''' Releases the resizing helper, then asks GestioneMemoria.Clean_GC to clean up. A False result
    ''' becomes an exception carrying ERROR_CLEAR_HM, so it reaches the same error display.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' If construction stopped before the helper was created, the field is Nothing here and
            ' the Dispose call raises, which the Catch below reports.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Not GestioneMemoria.Clean_GC() Then Throw New Exception(Libreria_Impostazioni.ERROR_CLEAR_HM)

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                Libreria_Impostazioni._VG_errRoot, _
                                                                "", _
                                                                "", _
                                                                Libreria_Impostazioni._VG_errMode), _
                                                                True)
        End Try
    End Sub

    Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Try

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                Libreria_Impostazioni._VG_errRoot, _
                                                                "", _
                                                                "", _
                                                                Libreria_Impostazioni._VG_errMode), _
                                                                True)
        End Try
    End Sub
#End Region

#Region "Area di gestione controlli del form"

    ''' <summary>
    ''' Close raises Closing and then FormClosed, where the resizing helper is disposed.
    ''' </summary>
    Private Sub _btnChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        Try
            Me.Close()
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                Libreria_Impostazioni._VG_errRoot, _
                                                                "", _
                                                                "", _
                                                                Libreria_Impostazioni._VG_errMode), _
                                                                True)
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Writes the given text into the deposit amount label as is, with no formatting or parsing.
    ''' </summary>
    Public WriteOnly Property StringaTotDep() As String
        Set(ByVal Value As String)
            Me._lbl_DepositAmount.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' Newest message goes on top at index 0. When an insertion brings the list to 17 entries, the
    ''' entry at index 16 (the oldest) is removed, so the list stays at 16. Example: 16 entries,
    ''' insert, 17, remove index 16, back to 16.
    ''' </summary>
    Public WriteOnly Property Message() As String
        Set(ByVal Value As String)
            Me._lsbMsg.Items.Insert(0, Value)
            If Me._lsbMsg.Items.Count = 17 Then
                Me._lsbMsg.Items.RemoveAt(16)
            End If
        End Set
    End Property

    Public Sub AGGIORNA_DATI()
        Try

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                Libreria_Impostazioni._VG_errRoot, _
                                                                "", _
                                                                "", _
                                                                Libreria_Impostazioni._VG_errMode), _
                                                                True)
        End Try
    End Sub
    ''' <summary>
    ''' Lets outside code close the form through the same path as the Close button. Passing Nothing
    ''' for sender and args works because that handler uses neither.
    ''' </summary>
    Public Sub CHIUSURA_REMOTA()
        Try
            _btnChiudi_Click(Nothing, Nothing)
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                                Libreria_Impostazioni._VG_errRoot, _
                                                                "", _
                                                                "", _
                                                                Libreria_Impostazioni._VG_errMode), _
                                                                True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the change sub-form with an empty final argument. The form opens only when
    ''' _VG_SafePay_state is True and _VG_SafePay_diagnostic equals 3.
    ''' </summary>
    Private Sub _btnCambioMoneta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCambioMoneta.Click
        Try
            ' Guard against a second instance while one is still being shown.
            If Not IsNothing(_formDispositivoSafePayChange) Then Exit Sub

            If Libreria_Impostazioni._VG_SafePay_state AndAlso Libreria_Impostazioni._VG_SafePay_diagnostic = 3 Then
                ' Layout stays suspended while the modal dialog is open. ShowDialog blocks until
                ' the dialog closes, and the dialog is disposed before layout resumes.
                Me.SuspendLayout()
                _formDispositivoSafePayChange = New B042_DispositivoSafePayChange(Me, Nothing, Nothing, Nothing, "")
                _formDispositivoSafePayChange.ShowDialog(Me)
                _formDispositivoSafePayChange.Dispose()
                Me.ResumeLayout()
            End If
            ' Reset whether or not the dialog was shown, so later clicks are not blocked by the
            ' guard.
            _formDispositivoSafePayChange = Nothing

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                      Libreria_Impostazioni._VG_errRoot, _
                                                      "", _
                                                      "", _
                                                      Libreria_Impostazioni._VG_errMode), _
                                                      True)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the cash count and shows it in _lblOUTPUT before the guard, so the label refreshes
    ''' even when the dialog does not open.
    ''' </summary>
    Private Sub _btn_CCC_GetCashCount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btn_CCC_GetCashCount.Click
        Try
            _lblOUTPUT.Text = DISPOSITIVO_SafePay.SafePay_GetCashCount

            ' The text "---" is treated as no count available, and the sub-form is not opened.
            If Not IsNothing(_formDispositivoSafePayChange) OrElse _lblOUTPUT.Text = "---" Then Exit Sub

            If Libreria_Impostazioni._VG_SafePay_state AndAlso Libreria_Impostazioni._VG_SafePay_diagnostic = 3 Then
                Me.SuspendLayout()
                ' Passes the count text just read into the change sub-form as its final argument.
                _formDispositivoSafePayChange = New B042_DispositivoSafePayChange(Me, Nothing, Nothing, Nothing, _lblOUTPUT.Text)
                _formDispositivoSafePayChange.ShowDialog(Me)
                _formDispositivoSafePayChange.Dispose()
                Me.ResumeLayout()
            End If
            ' Cleared on every path past the guard, as in the change button handler.
            _formDispositivoSafePayChange = Nothing

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                      Libreria_Impostazioni._VG_errRoot, _
                                                      "", _
                                                      "", _
                                                      Libreria_Impostazioni._VG_errMode), _
                                                      True)
        End Try
    End Sub

    Private Sub _btn_CCC_OpenCover_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btn_CCC_OpenCover.Click
        Try
            Dim Ris As Integer = 0

            Ris = DISPOSITIVO_SafePay.SafePay_OpenCover
            ' The return code is shown in hexadecimal; for example 255 displays as "FF" and -1 as
            ' "FFFFFFFF".
            _lblERR.Text = Hex(Ris)
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                      Libreria_Impostazioni._VG_errRoot, _
                                                      "", _
                                                      "", _
                                                      Libreria_Impostazioni._VG_errMode), _
                                                      True)
        End Try
    End Sub

    Private Sub _btn_CCC_SetCassetteState_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btn_CCC_SetCassetteState.Click
        Try
            Dim Ris As Integer = 0

            ' The argument "0" is passed as written, and the return code is shown in hex.
            Ris = DISPOSITIVO_SafePay.SafePay_SetCassetteState("0")
            _lblERR.Text = Hex(Ris)
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                      Libreria_Impostazioni._VG_errRoot, _
                                                      "", _
                                                      "", _
                                                      Libreria_Impostazioni._VG_errMode), _
                                                      True)
        End Try
    End Sub

    Private Sub _btn_CCC_NoteTransfer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btn_CCC_NoteTransfer.Click
        Try
            Dim Ris As Integer = 0

            ' Both arguments are passed literally, including the trailing space in the second one.
            Ris = DISPOSITIVO_SafePay.SafePay_NoteTransfer("0", "1 ")
            _lblERR.Text = Hex(Ris)
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                      Libreria_Impostazioni._VG_errRoot, _
                                                      "", _
                                                      "", _
                                                      Libreria_Impostazioni._VG_errMode), _
                                                      True)
        End Try
    End Sub

    ''' <summary>
    ''' Serves two buttons. The clicked button's name chooses the value passed as the second
    ''' argument to SafePay_EMETTI.
    ''' </summary>
    Private Sub _btnEMISSIONI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnPRELIEVOSafePay.Click, _btnUSCITACONTANTE.Click
        Try
            Dim Ris As Integer
            Dim Totale As Integer
            Dim Ammontare As Integer

            ' lancio il tastierino numerico per avere l'ammontare da emettere
            _bufferTastierino = Nothing
            ' Buffers are cleared before the keypad opens so that values from an earlier entry
            ' cannot carry over. During ShowDialog, the keypad's events fill them through
            ' RicezioneDaTastierino and ImmissioneAnnullataDaTastierino.
            _bufferAnnulloTastierino = False
            _tastNum = New ElriTor.TastierinoNumericoNEW(Me, "Importo da emettere...", _
                                                           Nothing, _
                                                           False, True, False, 2, True)
            ' Modal call: the code continues only after the keypad closes, when both buffers hold
            ' their final state.
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            ' Comparing a Decimal with Nothing means comparing with 0, so both a cancelled entry
            ' and a confirmed amount of zero stop here.
            If _bufferAnnulloTastierino OrElse _bufferTastierino = Nothing Then Exit Sub

            ' Converts the amount to hundredths, e.g. 12.34 becomes 1234. CInt rounds half to
            ' even, so 12.345 becomes 1234.
            Ammontare = CInt(_bufferTastierino * 100)

            ' A negative total from the device stops the operation without showing a message.
            Totale = DISPOSITIVO_SafePay.SafePay_TOTALE
            If Totale < 0 Then Exit Sub

            ' Compares the device total directly with the hundredths amount; if the total is
            ' lower, the operator is told the amount is not available.
            If Totale < Ammontare Then
                ElriTor.VisualizzazioneMessaggi.MSG_INFO("Importo non disponibile.", True)
                Exit Sub
            End If

            Dim Filo As String = "2"

            ' DirectCast requires sender to be a Control, which holds for the two buttons this
            ' handler is attached to. "_btnUSCITACONTANTE" selects "3"; the other button keeps
            ' "2".
            If DirectCast(sender, Control).Name = "_btnUSCITACONTANTE" Then Filo = "3"

            ' CByte turns the selected string into the byte 2 or 3. A return of 0 counts as
            ' success, and any other value is shown as "Errore" followed by its hex code.
            Ris = DISPOSITIVO_SafePay.SafePay_EMETTI(Ammontare, CByte(Filo))
            _lblERR.Text = Hex(Ris)
            If Ris = 0 Then
                ElriTor.VisualizzazioneMessaggi.MSG_INFO("Emissione riuscita", True)
            Else
                ElriTor.VisualizzazioneMessaggi.MSG_INFO("Errore " & Hex(Ris), True)
            End If
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                      Libreria_Impostazioni._VG_errRoot, _
                                                      "", _
                                                      "", _
                                                      Libreria_Impostazioni._VG_errMode), _
                                                      True)
        End Try
    End Sub

    ''' <summary>
    ''' Serves two buttons in the same way as the dispense handler: "_btnINGRESSOCONTANTE" selects
    ''' "3" and the other button "2". No amount is asked for before the device call.
    ''' </summary>
    Private Sub _btnDEPOSITI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCARICOSafePay.Click, _btnINGRESSOCONTANTE.Click
        Try
            Dim Ris As Integer
            Dim Filo As String = "2"

            If DirectCast(sender, Control).Name = "_btnINGRESSOCONTANTE" Then Filo = "3"

            Ris = DISPOSITIVO_SafePay.SafePay_DEPOSITA(CByte(Filo))
            _lblERR.Text = Hex(Ris)
            ' As with dispensing, 0 means success, and any other code is shown in hex both in the
            ' label and in the message.
            If Ris = 0 Then
                ElriTor.VisualizzazioneMessaggi.MSG_INFO("Deposito riuscito", True)
            Else
                ElriTor.VisualizzazioneMessaggi.MSG_INFO("Errore " & Hex(Ris), True)
            End If
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                      Libreria_Impostazioni._VG_errRoot, _
                                                      "", _
                                                      "", _
                                                      Libreria_Impostazioni._VG_errMode), _
                                                      True)
        End Try
    End Sub

#Region " Gestione Tastierino "

    ''' <summary>
    ''' Declared WithEvents so that the keypad's valoreConfermato and annullamento events reach the
    ''' handlers below while the keypad is modal. It is Nothing except during the dispense handler.
    ''' </summary>
    Friend WithEvents _tastNum As ElriTor.TastierinoNumericoNEW

    ''' <summary>
    ''' Last confirmed keypad value, read by the dispense handler once the keypad has closed.
    ''' </summary>
    Private _bufferTastierino As Decimal

    ''' <summary>
    ''' Set to True by the keypad's cancel event. The dispense handler clears it before each use.
    ''' </summary>
    Private _bufferAnnulloTastierino As Boolean

    ''' <summary>
    ''' Stores only the confirmed value; the percentage and single-item flags are ignored.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            _bufferTastierino = valore

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                      Libreria_Impostazioni._VG_errRoot, _
                                                      "", _
                                                      "", _
                                                      Libreria_Impostazioni._VG_errMode), _
                                                      True)
        End Try
    End Sub

    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                      Libreria_Impostazioni._VG_errRoot, _
                                                      "", _
                                                      "", _
                                                      Libreria_Impostazioni._VG_errMode), _
                                                      True)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the cancel flag, which makes the dispense handler stop before it calls the device.
    ''' </summary>
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            _bufferAnnulloTastierino = True

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _
                                                      Libreria_Impostazioni._VG_errRoot, _
                                                      "", _
                                                      "", _
                                                      Libreria_Impostazioni._VG_errMode), _
                                                      True)
        End Try
    End Sub

#End Region

End Class
