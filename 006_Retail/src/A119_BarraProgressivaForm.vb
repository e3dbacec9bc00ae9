' Shows a progress dialog with an optional cancel button, passing write-only settings to an
' embedded progress control and re-raising that control's timer event as its own onTimeTick. The
' constructors chain, each one adding one setting to the shorter overload before it. So
' InitializeComponent runs first, and then the title, cancel enablement, maximum and tick
' enablement are applied in that order. The cancel button's enabled state also decides whether the
' form may close at all.
Imports System.ComponentModel

Public Class A119_BarraProgressivaForm


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByVal Title As String)
        Me.New()
        Me.Text = Title
    End Sub

    ''' <summary>
    ''' Calling the shorter overload first means the controls already exist when _bnAnnulla is
    ''' touched here.
    ''' </summary>
    Public Sub New(ByVal Title As String, ByVal EnabledBnAnnulla As Boolean)
        Me.New(Title)
        Me._bnAnnulla.Enabled = EnabledBnAnnulla
    End Sub

    Public Sub New(ByVal Title As String, ByVal EnabledBnAnnulla As Boolean, ByVal MaxCount As Integer)
        Me.New(Title, EnabledBnAnnulla)
        Me.MaxCount = MaxCount
    End Sub
    Public Sub New(ByVal Title As String, ByVal EnabledBnAnnulla As Boolean, ByVal MaxCount As Integer, ByVal EnabledTickEvent As Boolean)
        Me.New(Title, EnabledBnAnnulla, MaxCount)

        Me.EnabledOnTimeTick = EnabledTickEvent


    End Sub



    Public Event onTimeTick()

    Private Sub _myProgressBar_onTimeTick() Handles _myProgressBar.onTimeTick
        RaiseEvent onTimeTick()
    End Sub

    ''' <summary>
    ''' While the cancel button is disabled, every close request is cancelled, including the
    ''' window's close box and Close() called from code. The caller must set EnabledBnAnnulla to
    ''' True before closing the form.
    ''' </summary>
    Private Sub BarraProgressivaForm_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        If Not Me._bnAnnulla.Enabled Then
            e.Cancel = True
        End If
    End Sub

    Private Sub BarraProgressivaForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.CenterToScreen()
    End Sub

    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        ' Tick events are switched off before Close, so the form stops forwarding onTimeTick once
        ' the user cancels.
        Me._myProgressBar.EnabledOnTimeTick = False
        Me.Close()
    End Sub

    WriteOnly Property MaxCount() As Integer
        Set(ByVal Value As Integer)
            Me._myProgressBar.MaxCount = Value
        End Set
    End Property

    WriteOnly Property IndexOfProgress() As Integer
        Set(ByVal Value As Integer)
            Me._myProgressBar.IndexOfProgress = Value
        End Set
    End Property


    WriteOnly Property ProgressText() As String
        Set(ByVal Value As String)
            Me._myProgressBar.ProgressText = Value
        End Set
    End Property

    WriteOnly Property StyleProgressBar() As System.Windows.Forms.ProgressBarStyle
        Set(ByVal Value As System.Windows.Forms.ProgressBarStyle)
            Me._myProgressBar.StyleProgressBar = Value
        End Set
    End Property

    WriteOnly Property EnabledOnTimeTick() As Boolean
        Set(ByVal Value As Boolean)
            Me._myProgressBar.EnabledOnTimeTick = Value
        End Set
    End Property

    WriteOnly Property EnabledBnAnnulla() As Boolean
        Set(ByVal Value As Boolean)
            Me._bnAnnulla.Enabled = Value
        End Set
    End Property


End Class
