''' <summary>
''' Combines a progress bar, a text label and a timer. Write-only properties set the bar's maximum,
''' value and style and the label text. EnabledOnTimeTick starts or stops the timer, and each Tick
''' is re-raised as onTimeTick. IndexOfProgress goes straight to the bar's Value, so it must lie
''' between the bar's Minimum and Maximum, or the ProgressBar throws.
''' </summary>
Public Class A120_BarraProgressiva

    Public Sub New()
        InitializeComponent()
    End Sub


    Public Event onTimeTick()

    Private Sub _timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _timer.Tick
        RaiseEvent onTimeTick()
    End Sub

    WriteOnly Property MaxCount() As Integer
        Set(ByVal Value As Integer)
            Me._progressBar.Maximum = Value
        End Set
    End Property

    WriteOnly Property IndexOfProgress() As Integer
        Set(ByVal Value As Integer)
            Me._progressBar.Value = Value
        End Set
    End Property


    WriteOnly Property ProgressText() As String
        Set(ByVal Value As String)
            Me._lblText.Text = Value
        End Set
    End Property

    WriteOnly Property StyleProgressBar() As System.Windows.Forms.ProgressBarStyle
        Set(ByVal Value As System.Windows.Forms.ProgressBarStyle)
            Me._progressBar.Style = Value
        End Set
    End Property

    WriteOnly Property EnabledOnTimeTick() As Boolean
        Set(ByVal Value As Boolean)
            Me._timer.Enabled = Value
        End Set
    End Property


End Class
