' Shows a splash form with the customer, version and extra modules passed to the constructor, plus
' a status message that is black or red depending on whether the service has expired. The
' constructor sets the message and the step counter that one timer's handler reads to animate
' trailing dots, while the same handler moves a green highlight along four LED labels. A second
' timer closes the form.
Option Explicit On 

Imports ElriTor.Libreria_Impostazioni

Public NotInheritable Class A003_SplashScreen
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++ INTERFACCIA SPLASH SCREEN DI APERTURA ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

#Region " Declaration "

    Private Const MSGPREFX As String = "0060"

    Private _msgInformazioni As String = ""
    ''' <summary>
    ''' Step counter for the dot animation: values 0 to 2 choose how many dots are shown, and 100
    ''' matches no Case, so the label text is never changed.
    ''' </summary>
    Private _passo As Int32 = 0

#End Region

#Region " Costructors & Destructors "

    ''' <summary>
    ''' Costruttore di Default.
    ''' </summary>
    ''' <param name="cliente">Cliente oggetto di licenza.</param>
    ''' <param name="versione">Versione utilizzata e licenziata del prodotto.</param>
    ''' <param name="moduli">Moduli aggiuntivi acquistati.</param>
    ''' <param name="serviziScaduti">Indica che il servizio manutenzione è scaduto.</param>
    Public Sub New(ByVal cliente As String, ByVal versione As String, ByVal moduli As String, ByVal serviziScaduti As Boolean)
        Try
            InitializeComponent()

            ' When the service has expired, the counter is set to 100, so the red message stays
            ' fixed instead of animating.
            If serviziScaduti Then
                _passo = 100
                _msgInformazioni = _DG("00600511")

                _lblInfo.ForeColor = Color.Red
                _lblInfo.Text = _DG("00600511")
            Else
                _passo = 0
                _msgInformazioni = _DG("00600510")

                _lblInfo.ForeColor = Color.Black
                _lblInfo.Text = _DG("00600510")
            End If

            _lblCliente.Text = _DG("00600507") & cliente
            _lblVersione.Text = _DG("00600508") & versione
            _lblModuli.Text = moduli
        Catch ex As Exception
            ' Rethrows the original exception unchanged, so any failure in the designer setup or
            ' label assignment reaches the caller.
            Throw
        End Try
    End Sub

#End Region

#Region " Methods "

    Private Sub _timerBarra_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _timerBarra.Tick

        ' Cycles every three ticks: step 0 shows "msg." and moves to 1, step 1 shows "msg.." and
        ' moves to 2, and step 2 shows "msg..." and resets to 0.
        Select Case _passo
            Case 0
                _lblInfo.Text = _msgInformazioni & "."
                _passo += 1
            Case 1
                _lblInfo.Text = _msgInformazioni & ".."
                _passo += 1
            Case 2
                _lblInfo.Text = _msgInformazioni & "..."
                _passo = 0
        End Select


        ' Moves the single SeaGreen LED one place, in the order 1, 2, 3, 4 and back to 1; if no
        ' LED is SeaGreen, no branch runs and the LEDs keep their colors.
        If _lblLed01.BackColor = Color.SeaGreen Then
            _lblLed01.BackColor = Color.Transparent
            _lblLed02.BackColor = Color.SeaGreen
            _lblLed03.BackColor = Color.Transparent
            _lblLed04.BackColor = Color.Transparent
        ElseIf _lblLed02.BackColor = Color.SeaGreen Then
            _lblLed01.BackColor = Color.Transparent
            _lblLed02.BackColor = Color.Transparent
            _lblLed03.BackColor = Color.SeaGreen
            _lblLed04.BackColor = Color.Transparent
        ElseIf _lblLed03.BackColor = Color.SeaGreen Then
            _lblLed01.BackColor = Color.Transparent
            _lblLed02.BackColor = Color.Transparent
            _lblLed03.BackColor = Color.Transparent
            _lblLed04.BackColor = Color.SeaGreen
        ElseIf _lblLed04.BackColor = Color.SeaGreen Then
            _lblLed01.BackColor = Color.SeaGreen
            _lblLed02.BackColor = Color.Transparent
            _lblLed03.BackColor = Color.Transparent
            _lblLed04.BackColor = Color.Transparent
        End If

    End Sub

    ''' <summary>
    ''' The interval of this timer sets how long the splash stays open before it closes itself.
    ''' </summary>
    Private Sub _timerTempoVisualizzazione_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _timerTempoVisualizzazione.Tick
        Close()
    End Sub

#End Region

End Class
