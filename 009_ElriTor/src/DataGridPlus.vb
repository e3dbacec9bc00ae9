''' <summary>
''' DataGrid whose vertical scroll position can be read and set back, so that a caller can
''' reload the rows and return to the rows it showed (LIBOrdini order grids).
''' </summary>
Public Class DataGridPlus
    Inherits DataGrid

    ''' <summary>
    ''' Index of the first row shown (the vertical scroll bar's value).
    ''' </summary>
    Public ReadOnly Property PosizioneCorrenteVScroll() As Integer
        Get
            Return Me.VertScrollBar.Value
        End Get
    End Property

    ''' <summary>
    ''' Scrolls so that the row given shows first, within the rows the grid holds.
    ''' </summary>
    Public Sub VaiAllaRiga(ByVal riga As Integer)
        Try
            Dim max As Integer = Math.Max(0, Me.VertScrollBar.Maximum - Me.VertScrollBar.LargeChange + 1)
            Dim valore As Integer = Math.Max(0, Math.Min(riga, max))
            Me.GridVScrolled(Me.VertScrollBar, New ScrollEventArgs(ScrollEventType.ThumbPosition, valore))
            ' Mono's grid moves its rows without moving the bar: the bar follows here.
            If Me.VertScrollBar.Value <> valore Then Me.VertScrollBar.Value = valore
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Widens the vertical scroll bar for touch use.
    ''' </summary>
    Public Sub VerticalScrollBarWidthSet(ByVal larghezza As Integer)
        Me.VertScrollBar.Width = larghezza
        Me.PerformLayout()
    End Sub

End Class
