Imports System.Reflection
Imports System.Windows.Forms
Imports Retail
Imports Xunit

''' <summary>
''' The general search dialog Z010 hands the picked row back to the form that opened it, by the
''' value/mode pair that form passes. Driven through A090's own brand-filter button: the dialog is
''' opened modally by the form, a row is put in its grid (the query itself is the database's job)
''' and clicked; A090 must end with the brand's code and name.
''' </summary>
Public Class RicercaGeneralizzataTests

    Private Shared Function Campo(ByVal oggetto As Object, ByVal nome As String) As Object
        Dim t As Type = oggetto.GetType()
        Do
            Dim f As FieldInfo = t.GetField(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If f IsNot Nothing Then Return f.GetValue(oggetto)
            t = t.BaseType
        Loop While t IsNot Nothing
        Throw New MissingFieldException(nome)
    End Function

    Private Shared Sub Chiama(ByVal oggetto As Object, ByVal nome As String, ByVal ParamArray argomenti() As Object)
        oggetto.GetType().GetMethod(nome, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(oggetto, argomenti)
    End Sub

    <Fact>
    Public Sub LaMarcaScelta_TornaAlleStampeAnagrafiche()
        Dim inattesi As New List(Of String)
        Dim cliccato As Boolean = False
        ' While the dialog is modal its message loop runs this timer: it fills and clicks the grid
        ' once, and closes any other window (an error message) so the test cannot hang on it.
        Dim regia As New Timer With {.Interval = 100}
        AddHandler regia.Tick, _
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If TypeOf f Is Z010_RicercaGeneralizzata Then
                        If cliccato Then Continue For
                        cliccato = True
                        Dim griglia As DataGrid = CType(Campo(f, "_gridData"), DataGrid)
                        Dim marche As New DataTable("MARCHE")
                        marche.Columns.Add("CODICE")
                        marche.Columns.Add("DENOMINAZIONE")
                        marche.Rows.Add("M01", "MARCA UNO")
                        griglia.DataSource = marche
                        Dim cella As Drawing.Rectangle = griglia.GetCellBounds(0, 0)
                        Chiama(f, "_gridData_MouseDown", griglia,
                               New MouseEventArgs(MouseButtons.Left, 1, cella.X + cella.Width \ 2, cella.Y + cella.Height \ 2, 0))
                        If f.Visible Then f.Close()
                    ElseIf f.Modal Then
                        inattesi.Add(f.GetType().Name & ": " & f.Text)
                        f.Close()
                    End If
                Next
            End Sub
        regia.Start()
        Try
            Using stampe As New A090_StampeAnagrafiche(Nothing, Nothing, 0, 0)
                Chiama(stampe, "_bnMarche_Click", Nothing, EventArgs.Empty)
                Assert.True(cliccato, "the search dialog was not opened")
                Assert.Empty(inattesi)
                Assert.Equal("M01", CStr(Campo(stampe, "_codMarca")))
                Assert.Equal("MARCA UNO", CType(Campo(stampe, "_txtMarche"), TextBox).Text)
            End Using
        Finally
            regia.Stop()
        End Try
    End Sub

End Class
