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
''' ElriTor's message boxes are recorded and closed from a timer. The receipt goes to the station's
''' fiscal printer (a driver that writes its receipts to a folder).
''' </summary>
Public Class CassaTests
    ''' <summary>
    ''' Each entry is the label text of a VisoreMessaggi or the Name of any other modal form that
    ''' the timer closed; the test asserts this list is empty, so any dialog the till raises fails
    ''' it.
    ''' </summary>
    Private ReadOnly _messaggi As New List(Of String)

    Private Sub Chiudi(ByVal sender As Object, ByVal e As EventArgs)
        ' The open forms are copied with ToList because setting DialogResult closes a modal form
        ' and would change Application.OpenForms while it is being enumerated.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Visible AndAlso f.Modal Then
                If TypeOf f Is VisoreMessaggi Then _messaggi.Add(Campo(Of Label)(f, "_lblMessaggio").Text) Else _messaggi.Add(f.Name)
                ' A non-None DialogResult ends the form's modal loop, so the ShowDialog call that
                ' is blocking the till returns with OK.
                f.DialogResult = DialogResult.OK
            End If
        Next
    End Sub

    Private Shared Function Campo(Of T)(ByVal o As Object, ByVal nome As String) As T
        Return Banco.Campo(Of T)(o, nome)
    End Function

    ''' <summary>Text typed into the till's code box and Enter, as the scanner sends it.</summary>
    Private Shared Sub Digita(ByVal cassa As A012_Scontrino, ByVal testo As String)
        ' The code box's KeyPress handler is driven directly, so the till looks the text up
        ' exactly as it does for a scanned code ending in Enter.
        Dim t As TextBox = Campo(Of TextBox)(cassa, "_txtCodArticolo")
        t.Text = testo
        ' OnKeyPress is protected on Control, so it is reached through reflection.
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(t, {New KeyPressEventArgs(ChrW(Keys.Enter))})
        ' DoEvents lets queued messages run, including the timer ticks that close any dialog the
        ' lookup opened.
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub Vendita_ArticoloPerBarcodeEPerCodice_ChiusuraInContanti_ScontrinoSalvato()
        Dim dir As New DirectoryInfo(Path.GetDirectoryName(GetType(CassaTests).Assembly.Location))
        ' This needs a 006_Retail folder somewhere above the test assembly's folder, since the
        ' loop climbs parent by parent until it finds one.
        While Not Directory.Exists(Path.Combine(dir.FullName, "006_Retail"))
            dir = dir.Parent
        End While
        Dim run As String = Path.Combine(dir.FullName, "006_Retail", "src", "bin", "Debug")
        Environment.CurrentDirectory = run
        AppParameters.Initialize()
        _VG_startupPath = run & "\"
        ' With run ending in 006_Retail\src\bin\Debug\, this line gives ...\006_Retail\src\bin\
        ' and the next gives ...\006_Retail\src\, so the settings come from
        ' src\Configs\Impostazioni.xml.
        _VG_mainRoot = Directory.GetParent(_VG_startupPath).Parent.FullName & "\"
        _VG_mainRoot = Directory.GetParent(_VG_mainRoot).Parent.FullName & "\"
        InizializzaVariabiliGlobali(_VG_mainRoot & "Configs\Impostazioni.xml")
        _VG_UTENTE_permessi = GETEMPTY_tipologiaOperatore()
        Assert.True(ACCESSOUTENTE_LOGIN("ADMIN", "1234"))
        ' Earlier bill lines for this station are removed so the till opens on an empty bill.
        Esegui("DELETE FROM CONTISCONTRINO WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)
        ' The article is deleted before being inserted, so repeated runs don't leave duplicates of
        ' the barcode or code.
        Esegui("DELETE FROM ARTICOLI WHERE CODICE = @c", "@c", "TILL000000000001")
        Esegui("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODEBARCODE, PREZZOVENDITA) VALUES (@c, @d, @b, 2.5)",
               "@c", "TILL000000000001", "@d", "ACQUA NATURALE", "@b", "8001234567890")
        ' This is the receipt count before the sale; after the sale it must be exactly one higher.
        Dim prima = CLng(Esegui("SELECT COUNT(*) FROM SCONTRINI"))
        ' the station's fiscal printer, as A080 stores it: one that takes its receipts in a folder
        Dim stampante As String = Path.Combine(Path.GetTempPath(), "cassa-" & Guid.NewGuid().ToString("N")) & "/"
        Directory.CreateDirectory(stampante)
        Esegui("INSERT INTO REGISTRATORI_POSTAZIONE (CODPOSTAZIONE, NOMEPORTA, DESCRIZIONE, FLUSSO, PERCORSO, REGDEFAULT) VALUES (@p, 'COM1', 'OLIVETTI PRT 100F', 'HARDWARE', @s, 1)",
               "@p", AppParameters.Postazione, "@s", stampante)

        ' A Windows Forms timer ticks on the UI thread, so Chiudi runs while DoEvents or a modal
        ' loop is pumping messages.
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, AddressOf Chiudi
            timer.Start()
            Dim principale As New A010_Principale()
            Try
                principale.Show()
                Application.DoEvents()
                Dim cassa = Campo(Of A012_Scontrino)(principale, "A012_Scontrino1")
                ' by barcode, then by code (a leading space): one line of two pieces
                Digita(cassa, "8001234567890")
                ' The same article is entered again, so the bill's single line reaches quantity 2,
                ' which makes 2 × 2.5 = 5.
                Digita(cassa, " TILL000000000001")
                Assert.True(1 = Campo(Of DataTable)(cassa, "_tbScontrino").Rows.Count, String.Join(" | ", _messaggi))
                Digita(cassa, "TOT")
            Finally
                principale.Dispose()
                ' The printer row is removed inside Finally, so it goes even when an assertion or
                ' the till fails.
                Esegui("DELETE FROM REGISTRATORI_POSTAZIONE WHERE CODPOSTAZIONE = @p AND PERCORSO = @s", "@p", AppParameters.Postazione, "@s", stampante)
            End Try
        End Using

        Assert.True(_messaggi.Count = 0, String.Join(" | ", _messaggi))
        Dim codice = CStr(Esegui("SELECT CODICE FROM SCONTRINI ORDER BY DATA DESC, CODICE DESC LIMIT 1"))
        Assert.Equal(prima + 1, CLng(Esegui("SELECT COUNT(*) FROM SCONTRINI")))
        ' The article is entered twice at 2.5 each, so the receipt's TOTALE is 5.
        Assert.Equal(5D, CDec(Esegui("SELECT TOTALE FROM SCONTRINI WHERE CODICE = @c", "@c", codice)))
        Assert.Equal("0CASSA012", CStr(Esegui("SELECT CODPAGAMENTO FROM SCONTRINI WHERE CODICE = @c", "@c", codice)))
        Assert.Equal("TILL000000000001 2 5", CStr(Esegui("SELECT CONCAT(CODARTICOLO, ' ', CAST(QUANTITA AS SIGNED), ' ', CAST(IMPORTO AS DOUBLE)) FROM RIGHESCONTRINI WHERE CODSCONTRINO = @c", "@c", codice)))
        Dim ricevute = Directory.GetFiles(stampante, "Scontrino_*.txt")
        Assert.Single(ricevute)
        ' The driver writes amounts with a decimal comma, so 2.5 appears as 2,50.
        Assert.Contains("ACQUA NATURALE;2,50;2", File.ReadAllText(ricevute(0)))
        Directory.Delete(stampante, True)
        ' Closing the bill must leave no pending lines for the station.
        Assert.Equal(0L, CLng(Esegui("SELECT COUNT(*) FROM CONTISCONTRINO WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)))
    End Sub

    Private Shared Function Esegui(ByVal sql As String, ByVal ParamArray valori() As Object) As Object
        Using cn As New SqlConnection(GestioneDB.getStringConnection(Values.Applicativo.Retail)), cmd As New SqlCommand(sql, cn)
            For i = 0 To valori.Length - 1 Step 2
                cmd.Parameters.AddWithValue(CStr(valori(i)), valori(i + 1))
            Next
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function
End Class
