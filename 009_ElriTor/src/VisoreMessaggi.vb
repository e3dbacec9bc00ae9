''' <summary>
''' Message dialog whose constructor picks the icon, the buttons, the text and the title before the
''' form is shown. The Immagine code selects which picture is made visible over the display box, and
''' the Pulsanti code decides whether Cancel is offered. Button clicks and the Enter, Backspace and
''' Delete keys end the dialog by setting DialogResult. Focus is steered to the OK button. Every
''' handler reports exceptions through MSG_ERR(TraceErr(...)) instead of letting them escape.
''' </summary>
Public Class VisoreMessaggi

    'PROPRIETA' 
    Private _onlyOk As Boolean = True

#Region "COSTRUTTORI"
    Public Sub New(ByVal messaggio As String, ByVal intestazione As String, Immagine As Integer, Pulsanti As Integer, ByVal offColor As Color, ByVal onColor As Color, ByVal descColor As Color)

        Try
            InitializeComponent()

            'parent to display
            _lblMessaggio.Parent = _pcbDisplay
            ' Like the label, the icons are parented to _pcbDisplay so they are positioned within
            ' that box and drawn over its image.
            _picInfo.Parent = _pcbDisplay
            _picError.Parent = _pcbDisplay
            _picQuestion.Parent = _pcbDisplay

            ' All icons start hidden so at most one ends up visible; an Immagine value other than
            ' 1, 2 or 3, such as 0, shows no icon.
            _picInfo.Visible = False
            _picQuestion.Visible = False
            _picError.Visible = False

            Select Case Immagine
                Case 1
                    _picInfo.Visible = True
                Case 2
                    _picQuestion.Visible = True
                Case 3
                    _picError.Visible = True
            End Select

            ' Zero gives an OK-only dialog; any other value, such as 1 or 2, also shows Cancel.
            If Pulsanti = 0 Then
                _onlyOk = True
                _btnCancella.Visible = False
            Else
                _onlyOk = False
                _btnCancella.Visible = True
            End If

            _lblMessaggio.Text = messaggio
            Me.Text = intestazione

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub
#End Region

#Region "EVENTI"


    Private Sub VisoreMessaggi_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnInvio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnInvio.Click
        Try
            ' On a form opened with ShowDialog, setting DialogResult closes it and hands this
            ' value back to the caller.
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCancella.Click
        Try
            Me.DialogResult = DialogResult.Cancel
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Backspace and Delete both act as Cancel and Enter acts as OK; passing Nothing works because
    ''' neither click handler reads its arguments.
    ''' </summary>
    Private Sub GestionePressioneTasti(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, _btnInvio.KeyDown, _btnCancella.KeyDown
        Try

            Select Case e.KeyCode
                Case Keys.Back
                    _btnCancella_Click(Nothing, Nothing)
                Case Keys.Delete
                    _btnCancella_Click(Nothing, Nothing)
                Case Keys.Enter
                    _btnInvio_Click(Nothing, Nothing)
            End Select

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Whenever the form or the Cancel button receives focus, focus moves to OK, so the OK button
    ''' keeps the focus.
    ''' </summary>
    Private Sub FocusOnInvio(sender As Object, e As System.EventArgs) Handles Me.GotFocus, _btnCancella.GotFocus
        Try
            _btnInvio.Focus()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region

End Class
