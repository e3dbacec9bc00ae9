Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>LIBOrdini's two mended faults: the external supplier's order file, the line picked from the article list.</summary>
Public Class GuastiTests
    Implements IDisposable

    Private ReadOnly _host As New List(Of Form)

    Public Sub New()
        Banco.Prepara()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In _host
            f.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub SpedisciOrdine_FornitoreEsterno_AllegaIlFileOrd()
        Banco.Anagrafiche(interno:=False)
        Dim c As New OrdiniCompilazione
        _host.Add(Banco.Ospita(c))
        Dim cod = Banco.CompilaOrdine(c, {"1A0000000000001", 10, "Negozio"}, {"1A0000000000002", 4, "Bar"})
        Assert.True(c.Spedisci())
        Directory.CreateDirectory(AppParameters.Path & "\ORDINI INTERNI SPEDITI\")
        Dim errore As Short = 0
        Using peer As New Banco.PeerSmtp()
            Assert.True(New InviaOrdine(_host(0), Nothing).SpedisciOrdine(cod, errore, True), String.Join("; ", Banco.Messaggi))
            ' The peer files a message when its connection closes, just after the client's QUIT.
            Dim inizio = Now
            While peer.Ricevuti.Count = 0 AndAlso (Now - inizio).TotalSeconds < 5
                Threading.Thread.Sleep(50)
            End While
            Dim posta = peer.Ricevuti.Single()
            Assert.Contains("fornitore@fornitori.local", posta)
            Assert.Contains("7" & AppParameters.Azienda & Now.ToString("ddMMyyyy") & ".ord", posta)
        End Using
    End Sub

    ''' <summary>A customer line clicked in the article list (tab 2), its quantity changed, Modifica.</summary>
    <Fact>
    Public Sub ModificaDallaListaArticoli_AggiornaLaRigaCliccata()
        Banco.Anagrafiche()
        Dim c As New OrdiniCompilazione
        _host.Add(Banco.Ospita(c))
        Dim cod = Banco.CompilaOrdine(c, {"1A0000000000001", 10, "Negozio"}, {"1A0000000000002", 4, "Bar"}, {"1A0000000000001", 5, "Bar"})
        c.TabControl.SelectedIndex = 2
        Dim cmb = Banco.Campo(Of ComboBox)(c, "_cmbListaOrdineSelezionato")
        cmb.SelectedIndex = cmb.Items.Count - 1
        Dim lista = Banco.Campo(Of DataSet)(c, "_ds").Tables("LISTA_ARTICOLI")
        Dim visibili = CType(Banco.Campo(Of DataGrid)(c, "_gridLista").DataSource, DataTable)
        Clicca(c, visibili.Rows.IndexOf(visibili.Select("DENOMINAZIONEARTICOLO_OR_CLIENTE = 'Pane'")(0)), 0)
        visibili = CType(Banco.Campo(Of DataGrid)(c, "_gridLista").DataSource, DataTable)
        Dim bar = visibili.Rows.IndexOf(visibili.Select("DENOMINAZIONEARTICOLO_OR_CLIENTE = 'Bar'")(0))
        Clicca(c, bar, 1)
        Assert.Equal(1, c.TabControl.SelectedIndex)
        Banco.Campo(Of TextBox)(c, "_txtQta").Text = "6"
        c.Modifica()
        Dim q = Banco.Sql("SELECT v.CODARTICOLO, SUM(c.QUANTITA) FROM VOCIINORDINE_CLIENTI c JOIN VOCIINORDINE v ON v.CODICE = c.CODVOCE WHERE v.CODORDINE = @p0 GROUP BY v.CODARTICOLO ORDER BY v.CODARTICOLO", cod)
        Assert.Equal({15.0, 6.0}, q.Rows.Cast(Of DataRow).Select(Function(r) CDbl(r(1))))
    End Sub

    Private Shared Sub Clicca(ByVal c As OrdiniCompilazione, ByVal riga As Integer, ByVal colonna As Integer)
        Dim g = Banco.Campo(Of DataGrid)(c, "_gridLista")
        Application.DoEvents()
        For y = 0 To g.Height - 1 Step 2
            For x = 0 To g.Width - 1 Step 4
                Dim h = g.HitTest(x, y)
                If h.Row = riga AndAlso If(colonna = 0, h.Column = 0, h.Column > 0) Then
                    c.GetType().GetMethod("_gridLista_MouseUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {g, New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
                    Application.DoEvents()
                    Return
                End If
            Next
        Next
        Throw New Exception("row " & riga & " not shown")
    End Sub
End Class
