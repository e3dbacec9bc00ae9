Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ElriTor
Imports Retail
Imports Xunit

''' <summary>
''' Jobs that rest on a value passed under one name and read under the same name further on: the
''' general search dialog Z010 hands the picked row back to the form that opened it (by the
''' value/mode pair that form passes), and the print chosen in A090 travels through ReportViewer's
''' stages. Set up as Main sets up after the licence check (run folder, settings); a timer answers
''' the message boxes and keeps their texts.
''' </summary>
Public Class RicercaGeneralizzataTests
    Implements IDisposable

    Private ReadOnly _messaggi As New List(Of String)
    Private ReadOnly _timer As New Timer With {.Interval = 50}
    Private Shared _pronto As Boolean

    ''' <summary>Run each time the timer finds the search dialog open (modal loop).</summary>
    Private _suRicerca As Action(Of Z010_RicercaGeneralizzata)

    Public Sub New()
        If Not _pronto Then
            Dim dir As New DirectoryInfo(Path.GetDirectoryName(GetType(RicercaGeneralizzataTests).Assembly.Location))
            While Not Directory.Exists(Path.Combine(dir.FullName, "006_Retail"))
                dir = dir.Parent
            End While
            Dim run As String = Path.Combine(dir.FullName, "006_Retail", "src", "bin", "Debug")
            Environment.CurrentDirectory = run
            AppParameters.Initialize()
            Libreria_Impostazioni._VG_startupPath = run & "\"
            Libreria_Impostazioni._VG_mainRoot = Path.Combine(dir.FullName, "006_Retail", "src") & "\"
            Libreria_Impostazioni.InizializzaVariabiliGlobali(Libreria_Impostazioni._VG_mainRoot & "Configs\Impostazioni.xml")
            _pronto = True
        End If
        AddHandler _timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If f.Visible AndAlso f.Modal AndAlso TypeOf f Is VisoreMessaggi Then
                        _messaggi.Add(CType(Campo(f, "_lblMessaggio"), Label).Text)
                        f.DialogResult = DialogResult.OK
                    ElseIf f.Visible AndAlso TypeOf f Is Z010_RicercaGeneralizzata AndAlso _suRicerca IsNot Nothing Then
                        ' Run from the message loop, not inside Tick, so that the timer keeps
                        ' answering any message box the action opens.
                        Dim azione = _suRicerca
                        Dim ricerca = CType(f, Z010_RicercaGeneralizzata)
                        _suRicerca = Nothing
                        f.BeginInvoke(New MethodInvoker(Sub() azione(ricerca)))
                    End If
                Next
            End Sub
        _timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
    End Sub

    Private Shared Function Campo(ByVal o As Object, ByVal nome As String) As Object
        ' Controls declared WithEvents are properties; plain variables are fields.
        Const tutti As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim p As PropertyInfo = o.GetType().GetProperty(nome, tutti)
        If p IsNot Nothing Then Return p.GetValue(o, Nothing)
        Return o.GetType().GetField(nome, tutti).GetValue(o)
    End Function

    ''' <summary>
    ''' Brand filter of the registry prints (I01): A090's button opens the search on MARCHE; the row
    ''' clicked there (the list itself comes from the database's query) ends in A090's brand filter.
    ''' </summary>
    <Fact>
    Public Sub LaMarcaScelta_TornaAlFiltroDelleStampeAnagrafiche()
        _suRicerca =
            Sub(ricerca)
                Dim griglia As DataGrid = CType(Campo(ricerca, "_gridData"), DataGrid)
                Dim marche As New DataTable("MARCHE")
                marche.Columns.Add("CODICE")
                marche.Columns.Add("DENOMINAZIONE")
                marche.Rows.Add("M01", "MARCA UNO")
                griglia.DataSource = marche
                Dim cella As Drawing.Rectangle = griglia.GetCellBounds(0, 0)
                ricerca.GetType().GetMethod("_gridData_MouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ricerca,
                    New Object() {griglia, New MouseEventArgs(MouseButtons.Left, 1, cella.X + cella.Width \ 2, cella.Y + cella.Height \ 2, 0)})
                If ricerca.Visible Then ricerca.Close()
            End Sub
        Using stampe As New A090_StampeAnagrafiche(Nothing, Nothing, 0, 0)
            stampe.Show()
            CType(Campo(stampe, "_bnMarche"), Button).PerformClick()
            Assert.Null(_suRicerca)
            Assert.Empty(_messaggi)
            Assert.Equal("M01", CStr(Campo(stampe, "_codMarca")))
            Assert.Equal("MARCA UNO", CType(Campo(stampe, "_txtMarche"), TextBox).Text)
        End Using
    End Sub

    ''' <summary>
    ''' Registry prints (I01): the brands print chosen in A090 is loaded by ReportViewer as its own
    ''' template, filled from its stored procedure into the typed table and carried on to the export
    ''' step with no error on the way.
    ''' </summary>
    <Fact>
    Public Sub LaStampaSceltaInA090_ArrivaAllEsportazione()
        Dim marca As String = "MARCA " & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        Using cn As New SqlConnection(GestioneDB.getStringConnection())
            cn.Open()
            Using cmd As New SqlCommand("INSERT INTO MARCHE (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", cn)
                cmd.Parameters.AddWithValue("@p0", marca.Substring(6))
                cmd.Parameters.AddWithValue("@p1", marca)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Using stampe As New A090_StampeAnagrafiche(Nothing, Nothing, 0, 0)
            stampe.Show()
            CType(Campo(stampe, "_rbMarche"), RadioButton).Checked = True
            CType(Campo(stampe, "_bnEsegui"), Button).PerformClick()
            Using viewer As Form = CType(Campo(stampe, "frmViewer"), Form)
                Dim modello As String = CStr(Campo(Campo(viewer, "_report"), "_path"))
                Dim dati = CType(Campo(viewer, "_dsMivoDor"), MIVODORDataSet)
                Assert.Empty(_messaggi)
                Assert.EndsWith("\Anagrafica_Marche.rpt", modello)
                Assert.Contains(dati.SP_REPORT_ANAGRAFICA_MARCHE.Rows.Cast(Of DataRow)(), Function(r) CStr(r("DENOMINAZIONE")) = marca)
            End Using
        End Using
    End Sub

End Class
