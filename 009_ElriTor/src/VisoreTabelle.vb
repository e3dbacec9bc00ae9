''' <summary>
''' Form that shows a DataTable in the DGPlus grid, with an optional window title. A Nothing table
''' leaves the grid unbound, so the form opens empty. Construction errors are rethrown to the
''' caller.
''' </summary>
Public Class VisoreTabelle

#Region "COSTRUTTORI"

    ''' <summary> Nuova istanza </summary>
    Public Sub New(ByVal tabella As System.Data.DataTable, Optional ByVal titolo As String = "")
        Try
            '----------------------------------------------------------------------------------------------------------------------------------
            '	INIZIALIZZAZIONE FORM
            '----------------------------------------------------------------------------------------------------------------------------------
            InitializeComponent()
            '----------------------------------------------------------------------------------------------------------------------------------
            Me.Text = titolo
            If Not IsNothing(tabella) Then Me.DGPlus.DataSource = tabella
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

End Class
