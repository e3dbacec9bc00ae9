''' <summary>
''' DataGridView with a vertical scroll bar that can be widened for touch use.
''' </summary>
Public Class DataGridViewPlus
    Inherits DataGridView

    Public Sub VerticalScrollBarWidthSet(ByVal larghezza As Integer)
        Me.VerticalScrollBar.Width = larghezza
        Me.PerformLayout()
    End Sub

End Class
