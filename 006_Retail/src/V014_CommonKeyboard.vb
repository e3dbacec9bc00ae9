Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.GestioneStringhe

''' <summary>
''' On-screen keyboard form. The label shows the typed text, every key copies it into the linked
''' control, and confirming raises INVIO and then closes the form through a timer.
''' </summary>
Public Class V014_CommonKeyboard

#Region "Dichiarazioni"
    Dim _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm = Nothing

    ''' <summary>Nome del form</summary>
    Private Const NOMEFORM = "V014_CommonKeyboard"
    ''' <summary>Prefisso standard usato per identificare i messaggi appartenenti alla gestione di questo form</summary>
    Private Const MSGPREFX As String = "????"

    'Parametri passati al form utili alla funzionalità e allo styling

    ''' <summary>Form contenitore MDI (nullo se il form viene aperto come non MDI Child)</summary>
    Private _contenitoreMDI As Form = Nothing
    ''' <summary>Questo valore riprensenta un riferimento al form chiamante (serve ad ottenere ulteriori info o per effettuare delle operazioni su di esso e nella gestione degli eventi)</summary>
    Private _chiamante As Object = Nothing
    ''' <summary>Offset in X (se il form è MDI Child di un form contenitore MDI) </summary>
    Private _offsetMDIX As Decimal = 0
    ''' <summary>Offset in Y (se il form è MDI Child di un form contenitore MDI) </summary>
    Private _offsetMDIY As Decimal = 0
#End Region

    Public Event INVIO(ByVal valoreConfermato As String)

    Public ReadOnly Property BUFFER() As String
        Get
            ' Until the first key press, BUFFER returns the initial value even when the label
            ' shows a message in its place.
            If _firstClick Then
                Return _initialValue
            End If
            Return _lblDisplay.Text
        End Get
    End Property

    Public Property specialModePIVANumericControl() As Boolean
        Get
            Return _specialModePIVANumericControl
        End Get
        Set(ByVal value As Boolean)
            _specialModePIVANumericControl = value
        End Set
    End Property

#Region "Inizializzazione maschera"
    Dim _firstClick As Boolean = True
    Dim _initialValue As String = ""
    Dim _controlloSincronizzato As Control = Nothing
    Dim _maxLenght As Integer = 0
    Dim _specialModePIVANumericControl As Boolean = False
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal valoreIniziale As String, ByVal message As String, ByRef ctrlSincronizzato As Control, Optional ByVal massimaLunghezza As Integer = 0)

        ' Chiamata richiesta da Progettazione Windows Form.
        Try

            InitializeComponent()
            If Type.GetType("Mono.Runtime") IsNot Nothing Then _lblDisplay.Height = 36

            'Passo al Controllo init form TUTTI i parametri relativi al form

            '*********** PARAMETRI STANDARD CHE ARRIVANO DAL CONTROLLO INIT FORM **************
            _chiamante = chiamante
            ' Any later failure in this block goes to MSG_ERR and is not rethrown, so the caller
            ' still gets the form with the following fields possibly unset.
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            '*********************************************************************************

            'Imposto ora le dimensioni del form (w e h) in base al fatto che sia MDI Child o meno
            'ATTENZIONE !!!! se il form è MDI Child le dimensioni sono in % RISPETTO AL CONTENITORE MDI
            'Se invece il form non è MDI Child le dimensioni sono in PIXEL

            With Me
                ' These pixel sizes match the design size passed to GestioneRidimensionamentoForm
                ' below (739 x 298 on a 1024 x 768 base).
                .Width = 739
                .Height = 298
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)

                .Location = New Point(142, 360)

                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without an MDI container the offsets are reset to zero. The rescaler then
                    ' adds only the standard title and border values.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            '********************************************************************************************************************************************************************************************************************
            '************** NOTA IMPORTANTE *************************************************************************************************************************************************************************************
            'PER I DETTAGLI SUL TIPO DI COSTRUZIONE DELLA FORM CON RIDIMENSIONAMENTO DEL FRAME (E TUTTO CIO' CHE IN ESSO E' CONTENUTO IN SCALA ASSOLUTA ==== CARATTERISTICH NECESSARIE PER MDI Child
            'DA PORTARE CON SE',ED AUTOSCALE (RISPETTO AL FRAME) PER TUTTO CIO' CHE STA SUL FORM =========================================================
            'PERTANTO RECARSI SUL MANUALE "ALTA PRODUZIONE SISTEMA DI GESTIONE PER IL RETAIL" ALLA SEZIONE "Gestione forms con scalature in % e con scalature automatiche (CLSrescaleForm.vb)"
            '********************************************************************************************************************************************************************************************************************
            _CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me, _
                                                                         1024, _
                                                                         768, _
                                                                         _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                                         _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                                         _VG_SCALING_bordoHeightFTW, _
                                                                         _VG_SCALING_offsetFonts, _
                                                                         _VG_SCALING_antisbordo, _
                                                                         739, _
                                                                         298)

            'Inizializzo le immagini che verranno mostrate all'interno del form in tempo reale

            CaricaImmagini()
            'Inizializzo le label dei vari controlli
            CaricaTesti()

            If _VG_errMode = 144 Then
            End If

            ' A value of 0, the default, leaves the length unlimited.
            _maxLenght = massimaLunghezza

            _initialValue = valoreIniziale
            ' A non-empty message is shown in place of the initial value until the first key
            ' press.
            If message <> "" Then
                _lblDisplay.Text = message
            Else
                _lblDisplay.Text = _initialValue
            End If

            _controlloSincronizzato = ctrlSincronizzato

        Catch ex As Exception
            'Howto - gestionr errore"
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>Metodo per il caricamento delle immagini</summary>
    ''' <remarks></remarks>
    Private Sub CaricaImmagini()

        Try
        Catch ex As Exception
            'Howto - gestione errore"
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    '''Metodo per il caricamento dei testi
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaTesti()
        Try
        Catch ex As Exception
            'Howto - gestione errore"
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region
#Region "Gestioni relative alle modifiche della dimensione della form secondo i cambiamenti di risoluzione dello schermo. "

#End Region
#Region "Gestioni eventi form"
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
        Catch ex As Exception
            'Howto - gestione errore"
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' The linked control is only dereferenced here. It is never disposed, since the form
            ' does not own it.
            _controlloSincronizzato = Nothing
            'Pulizia di tutti i controlli
            _keyboard.Dispose()
            _keyboard = Nothing
            'Pulizia di tutte le variabili
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' A false result from Clean_GC is turned into an exception so that it is reported
            ' through MSG_ERR like the other errors.
            If Not GestioneMemoria.Clean_GC() Then Throw New Exception(ERROR_CLEAR_HM)

        Catch ex As Exception
            'Howto - gestione errore"
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Try
        Catch ex As Exception
            'Howto - gestione errore"
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region

    Private Sub _keyboard_KeyClick(ByVal stringa As String) Handles _keyboard.KeyClick
        Try
            ' The first key of any kind replaces the message with the initial value, so typing
            ' continues from valoreIniziale rather than from the message.
            If _firstClick Then
                _lblDisplay.Text = _initialValue
                _firstClick = False
            End If

            ' A limit of 0 means no limit. The check uses the length before appending, so text is
            ' added only while it is shorter than _maxLenght.
            If _maxLenght = 0 OrElse _lblDisplay.Text.Length < _maxLenght Then

                If Not _specialModePIVANumericControl Then
                    _lblDisplay.Text &= stringa
                Else
                    ' In VAT mode, at 11 characters more input is accepted only if SoloNumeri is
                    ' false for the text. Otherwise the text is kept as it is.
                    If _lblDisplay.Text.Length = 11 Then
                        If Not SoloNumeri(_lblDisplay.Text) Then _lblDisplay.Text &= stringa
                    ElseIf _lblDisplay.Text.Length = 10 Then
                        _lblDisplay.Text &= stringa
                        If SoloNumeri(_lblDisplay.Text) AndAlso Not ControlloPIVAValida(_lblDisplay.Text) Then
                            MSG_INFO("Partita IVA non coerente", True)
                        End If
                    Else
                        _lblDisplay.Text &= stringa
                    End If
                End If

            End If

            If Not IsNothing(_controlloSincronizzato) Then
                ' The match is on the exact runtime type name, so a control derived from TextBox,
                ' Label or ComboBox is not updated.
                If _controlloSincronizzato.GetType().ToString().Equals("System.Windows.Forms.TextBox") Then
                    CType(_controlloSincronizzato, TextBox).Text = _lblDisplay.Text
                ElseIf _controlloSincronizzato.GetType().ToString().Equals("System.Windows.Forms.Label") Then
                    CType(_controlloSincronizzato, Label).Text = _lblDisplay.Text
                ElseIf _controlloSincronizzato.GetType().ToString().Equals("System.Windows.Forms.ComboBox") Then
                    CType(_controlloSincronizzato, ComboBox).Text = _lblDisplay.Text
                End If
            End If
        Catch ex As Exception
            'Howto - gestione errore"
            Throw ex
        End Try
    End Sub

    Private Sub _keyboard_SpecialKeyClick(ByVal tasto As TastieraAlfanumerica.SPECIAL_KEYS) Handles _keyboard.SpecialKeyClick
        Try
            If _firstClick Then
                _lblDisplay.Text = _initialValue
                _firstClick = False
            End If
            Select Case tasto

                Case TastieraAlfanumerica.SPECIAL_KEYS.CANC
                    ' CANC drops the last character and does nothing on empty text.
                    If Len(_lblDisplay.Text) > 0 Then
                        _lblDisplay.Text = Mid(_lblDisplay.Text, 1, Len(_lblDisplay.Text) - 1)
                    End If

                Case TastieraAlfanumerica.SPECIAL_KEYS.CLEAR_ALL
                    _lblDisplay.Text = ""

                Case TastieraAlfanumerica.SPECIAL_KEYS.ESC
                    ' The text is cleared before closing, so BUFFER reads empty after ESC once any
                    ' key has been pressed.
                    _lblDisplay.Text = ""
                    Me.Close()

                Case TastieraAlfanumerica.SPECIAL_KEYS.INVIO
                    ' Handlers run before the timer starts. The form is closed later, on the
                    ' timer's Tick, instead of inside this key handler.
                    RaiseEvent INVIO(_lblDisplay.Text)
                    _ritardoChiusuraForm.Enabled = True

            End Select

            ' Like normal keys, special keys update a TextBox, a Label or a ComboBox.
            If Not IsNothing(_controlloSincronizzato) Then
                If _controlloSincronizzato.GetType().ToString().Equals("System.Windows.Forms.TextBox") Then
                    CType(_controlloSincronizzato, TextBox).Text = _lblDisplay.Text
                ElseIf _controlloSincronizzato.GetType().ToString().Equals("System.Windows.Forms.Label") Then
                    CType(_controlloSincronizzato, Label).Text = _lblDisplay.Text
                ElseIf _controlloSincronizzato.GetType().ToString().Equals("System.Windows.Forms.ComboBox") Then
                    CType(_controlloSincronizzato, ComboBox).Text = _lblDisplay.Text
                End If
            End If
        Catch ex As Exception
            'Howto - gestione errore"
            Throw ex
        End Try
    End Sub

    Private Sub _ritardoChiusuraForm_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ritardoChiusuraForm.Tick
        Try
            ' The Tick closes the form the first time it fires after INVIO. Nothing stops the
            ' timer here; it only relies on the form closing.
            Me.Close()
        Catch ex As Exception
            'Howto - gestione errore"
            Throw ex
        End Try
    End Sub
End Class
