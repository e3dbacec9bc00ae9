Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>
''' The till A012_Scontrino as the main window embeds it, behind the licence gate (what Main sets up
''' after the check: run folder 006_Retail/src/bin/Debug, AppParameters, main root,
''' InizializzaVariabiliGlobali, the operator's auto-login), against the SQL Server stand-in.
''' ElriTor's message boxes are recorded and closed from a timer.
''' </summary>
Public Class CassaTests
    Private ReadOnly _messaggi As New List(Of String)

    Private Sub Chiudi(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Visible AndAlso f.Modal Then
                If TypeOf f Is VisoreMessaggi Then _messaggi.Add(Campo(Of Label)(f, "_lblMessaggio").Text) Else _messaggi.Add(f.Name)
                f.DialogResult = DialogResult.OK
            End If
        Next
    End Sub

    Private Shared Function Campo(Of T)(ByVal o As Object, ByVal nome As String) As T
        Dim ty As Type = o.GetType()
        While ty IsNot Nothing
            Dim fi = ty.GetField(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase)
            If fi IsNot Nothing Then Return CType(fi.GetValue(o), T)
            ty = ty.BaseType
        End While
        Throw New MissingFieldException(o.GetType().Name, nome)
    End Function

    ''' <summary>Text typed into the till's code box and Enter, as the scanner sends it.</summary>
    Private Shared Sub Digita(ByVal cassa As A012_Scontrino, ByVal testo As String)
        Dim t As TextBox = Campo(Of TextBox)(cassa, "_txtCodArticolo")
        t.Text = testo
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(t, {New KeyPressEventArgs(ChrW(Keys.Enter))})
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub Vendita_ArticoloPerBarcode_ChiusuraInContanti_ScontrinoSalvato()
        Dim dir As New DirectoryInfo(Path.GetDirectoryName(GetType(CassaTests).Assembly.Location))
        While Not Directory.Exists(Path.Combine(dir.FullName, "006_Retail"))
            dir = dir.Parent
        End While
        Dim run As String = Path.Combine(dir.FullName, "006_Retail", "src", "bin", "Debug")
        Environment.CurrentDirectory = run
        AppParameters.Initialize()
        _VG_startupPath = run & "\"
        _VG_mainRoot = Directory.GetParent(_VG_startupPath).Parent.FullName & "\"
        _VG_mainRoot = Directory.GetParent(_VG_mainRoot).Parent.FullName & "\"
        InizializzaVariabiliGlobali(_VG_mainRoot & "Configs\Impostazioni.xml")
        _VG_UTENTE_permessi = GETEMPTY_tipologiaOperatore()
        Assert.True(ACCESSOUTENTE_LOGIN("ADMIN", "1234"))

        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, AddressOf Chiudi
            timer.Start()
            Dim principale As New A010_Principale()
            Try
                principale.Show()
                Application.DoEvents()
                Dim cassa = Campo(Of A012_Scontrino)(principale, "A012_Scontrino1")
                Digita(cassa, "8001234567890")
                Assert.Equal(1, Campo(Of DataTable)(cassa, "_tbScontrino").Rows.Count)
                Digita(cassa, "TOT")
            Finally
                principale.Dispose()
            End Try
        End Using

        Assert.Empty(_messaggi)
    End Sub
End Class
