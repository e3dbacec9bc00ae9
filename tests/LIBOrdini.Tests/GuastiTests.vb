Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>LIBOrdini's mended faults: the external supplier's order file, the line picked from the article list, the order picked in a sorted header grid, a supplier without VAT number on the printout.</summary>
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

    ''' <summary>
    ''' A customer line clicked in the article list (tab 2), its quantity changed, Modifica. The
    ''' last-items grid also holds another order's lines, so a list index is not its row there.
    ''' </summary>
    <Fact>
    Public Sub ModificaDallaListaArticoli_AggiornaLaRigaCliccata()
        Banco.Anagrafiche()
        Dim c As New OrdiniCompilazione
        _host.Add(Banco.Ospita(c))
        Dim cod = Banco.CompilaOrdine(c, {"1A0000000000002", 3, "Negozio"}, {"1A0000000000001", 2, "Bar"})
        Banco.Sql("UPDATE ORDINI SET NUMEROORDINE = 6 WHERE CODICE = @p0", cod)
        c = New OrdiniCompilazione
        _host.Add(Banco.Ospita(c))
        Dim altro = Banco.CompilaOrdine(c, {"1A0000000000002", 4, "Bar"})
        ' A110 opened again: the order, then the other one picked, whose lines top the last-items grid.
        c = New OrdiniCompilazione
        _host.Add(Banco.Ospita(c))
        c.InizializzaVariabiliMembro()
        c.CallPopolaGridIntestazioneOrdini()
        c.TabControl.SelectedIndex = 1
        Banco.Campo(Of ComboBox)(c, "_cmbInsertOrdineSelezionato").SelectedIndex = 0
        Banco.Campo(Of ComboBox)(c, "_cmbInsertOrdineSelezionato").SelectedIndex = 1
        c.TabControl.SelectedIndex = 2
        Banco.Campo(Of ComboBox)(c, "_cmbListaOrdineSelezionato").SelectedIndex = 0
        Dim visibili = CType(Banco.Campo(Of DataGrid)(c, "_gridLista").DataSource, DataTable)
        Clicca(c, visibili.Rows.IndexOf(visibili.Select("DENOMINAZIONEARTICOLO_OR_CLIENTE = 'Pane'")(0)), 0)
        visibili = CType(Banco.Campo(Of DataGrid)(c, "_gridLista").DataSource, DataTable)
        Clicca(c, visibili.Rows.IndexOf(visibili.Select("DENOMINAZIONEARTICOLO_OR_CLIENTE = 'Negozio'")(0)), 1)
        Assert.Equal(1, c.TabControl.SelectedIndex)
        Banco.Campo(Of TextBox)(c, "_txtQta").Text = "6"
        c.Modifica()
        Dim q = Banco.Sql("SELECT v.CODORDINE, v.CODARTICOLO, SUM(c.QUANTITA) FROM VOCIINORDINE_CLIENTI c JOIN VOCIINORDINE v ON v.CODICE = c.CODVOCE GROUP BY v.CODORDINE, v.CODARTICOLO ORDER BY v.CODORDINE, v.CODARTICOLO")
        Assert.Equal({cod & "|2", cod & "|6", altro & "|4"}, q.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & "|" & CDbl(r(2))))
    End Sub

    ''' <summary>
    ''' Two sent orders, numbers 6 and 7, the receiving header grid sorted by number downwards (as a click on
    ''' its column header sorts it), its top row clicked and received: order 7 is received, order 6 stays sent.
    ''' </summary>
    <Fact>
    Public Sub RiceviOrdine_GrigliaOrdinata_RiceveLOrdineCliccato()
        Banco.Anagrafiche()
        Dim c As New OrdiniCompilazione
        _host.Add(Banco.Ospita(c))
        Dim sei = Banco.CompilaOrdine(c, {"1A0000000000001", 10, "Negozio"})
        Assert.True(c.Spedisci())
        Banco.Sql("UPDATE ORDINI SET NUMEROORDINE = 6 WHERE CODICE = @p0", sei)
        c = New OrdiniCompilazione
        _host.Add(Banco.Ospita(c))
        Dim sette = Banco.CompilaOrdine(c, {"1A0000000000002", 4, "Bar"})
        Assert.True(c.Spedisci())
        Dim r As New OrdiniRicezione
        _host.Add(Banco.Ospita(r))
        r.InizializzaVariabiliMembro()
        r.TabControl.SelectedIndex = 0
        r.CallPopolaGridIntestazioneOrdini()
        CType(Banco.Campo(Of DataGrid)(r, "_gridIntestazioni").DataSource, DataTable).DefaultView.Sort = "NUMEROORDINE DESC"
        Banco.CliccaRiga(r, "_gridIntestazioni", "_gridIntestazioni_MouseDown", 0)
        Banco.Campo(Of TextBox)(r, "_txtNumeroDDT").Text = "DDT-17"
        Banco.Campo(Of ComboBox)(r, "_cmbDeposito").Text = "1"
        Assert.True(r.Ricevi(), String.Join("; ", Banco.Messaggi))
        Assert.Equal({sei & "|1", sette & "|3"}, Banco.Sql("SELECT CODICE, STATO FROM ORDINI ORDER BY NUMEROORDINE").Rows.Cast(Of DataRow).Select(Function(o) o(0).ToString & "|" & CInt(o(1))))
    End Sub

    ''' <summary>
    ''' The printout data of a draft order whose supplier has a mail but no address, VAT number or tax
    ''' code stored: the supplier's lines come back, the missing ones empty, with no error shown.
    ''' </summary>
    <Fact>
    Public Sub DatiOrdineCompilazione_FornitoreSenzaPartitaIva()
        Banco.Anagrafiche()
        Dim c As New OrdiniCompilazione
        _host.Add(Banco.Ospita(c))
        Banco.CompilaOrdine(c, {"1A0000000000001", 10, "Negozio"})
        ' as Retail's start leaves it once the settings are read
        Dim prima = Libreria_Impostazioni._VG_inizializzazioneAvvenuta
        Libreria_Impostazioni._VG_inizializzazioneAvvenuta = True
        Try
            Dim dati = c.DatiOrdineCompilazione
            Assert.Equal({"Grossista Uno", "", "fornitore@fornitori.local", ""}, {dati.DestinatarioR1, dati.DestinatarioR2, dati.DestinatarioR4, dati.PartitaIva})
            Assert.Empty(Banco.Messaggi)
        Finally
            Libreria_Impostazioni._VG_inizializzazioneAvvenuta = prima
        End Try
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
