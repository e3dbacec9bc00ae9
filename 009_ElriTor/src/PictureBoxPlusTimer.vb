''' <summary>
''' PictureBoxPlus with a long click, timed as PictureBoxPlusCheckedTextTimer times it: a press
''' held LONGCLICK milliseconds raises ClickPlus with longClick True at once (and the release
''' that follows is swallowed); a shorter press raises ClickPlus with False on the click.
''' </summary>
Public Class PictureBoxPlusTimer
    Inherits PictureBoxPlus

    Friend WithEvents _temporizzatore As New System.Windows.Forms.Timer

    Public Event ClickPlus(ByVal sender As Object, ByVal e As EventArgs, ByVal longClick As Boolean)

    Private _tempoTemporizzatore As Long = 1000
    Public Property LONGCLICK() As Long
        Get
            Return _tempoTemporizzatore
        End Get
        Set(ByVal value As Long)
            _tempoTemporizzatore = value
        End Set
    End Property

    '0 nessun long click in corso, 2 long click scattato (da segnalare), 1 rilascio da ignorare
    Private _triggerLongClick As Byte = 0

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If _tempoTemporizzatore > 0 Then
                _temporizzatore.Interval = CInt(_tempoTemporizzatore)
                _temporizzatore.Enabled = True
            End If
            _triggerLongClick = 0

            MyBase.OnMouseDown(e)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ' a release off the control gives no click, so the timer stops on the release too
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            _temporizzatore.Enabled = False
            MyBase.OnMouseUp(e)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
        Try
            MyBase.OnEnabledChanged(e)
            If Not Enabled Then _temporizzatore.Enabled = False
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub Temporizzatore_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _temporizzatore.Tick
        Try
            _triggerLongClick = 2
            OnMouseUp(Nothing)
            OnClick(Nothing)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        Try
            _temporizzatore.Enabled = False

            Select Case _triggerLongClick
                Case 0
                    RaiseEvent ClickPlus(Me, e, False)
                    MyBase.OnClick(e)
                Case 1
                    _triggerLongClick -= 1
                Case 2
                    _triggerLongClick -= 1
                    RaiseEvent ClickPlus(Me, e, True)
                    MyBase.OnClick(e)
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Protected Overrides Sub OnDoubleClick(ByVal e As System.EventArgs)
        Try
            _temporizzatore.Enabled = False
            MyBase.OnDoubleClick(e)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then _temporizzatore.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
