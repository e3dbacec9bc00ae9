''' <summary>
''' Panel that holds MapComponent tables (A182 preview); GestioneRidimensionamentoForm leaves
''' its children to it, as it does for MapTouch.
''' </summary>
Public Class MapComponentPanel
    Inherits Panel

    Public Sub New()
        MyBase.New()
        Me.DoubleBuffered = True
    End Sub

End Class
