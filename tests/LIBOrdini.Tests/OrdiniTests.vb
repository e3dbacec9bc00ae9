Imports System.IO
Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>
''' The order jobs through LIBOrdini's controls as Retail's A110_Ordini joins them (and A115 for
''' the mail), against the SQL Server stand-in.
''' </summary>
Public Class OrdiniTests
    Implements IDisposable

    ''' <summary>
    ''' Holds the forms returned by Banco.Ospita for each control made through Nuovo, so that
    ''' Dispose can release them. The mail tests pass _host(0) to InviaOrdine as its owner, so the
    ''' first control a test creates decides which form that is.
    ''' </summary>
    Private ReadOnly _host As New List(Of Form)

    ''' <summary>
    ''' xUnit builds a new instance of the class for every test, so Banco.Prepara runs before each
    ''' test, ahead of any Anagrafiche call or control creation.
    ''' </summary>
    Public Sub New()
        Banco.Prepara()
    End Sub

    ''' <summary>
    ''' Runs after each test and disposes the hosting forms in the order Nuovo added them.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In _host
            f.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Builds the control through its parameterless constructor, which the New constraint requires,
    ''' and hands it to Banco.Ospita. It keeps the form that Ospita returns so Dispose can release
    ''' it, and returns the control itself to the caller, not the form.
    ''' </summary>
    Private Function Nuovo(Of T As {Control, New})() As T
        Dim c As New T
        _host.Add(Banco.Ospita(c))
        Return c
    End Function

    ''' <summary>
    ''' Double.Parse without a provider uses the current culture, and empty or non-numeric text
    ''' throws. A text box that was never filled therefore fails the test here rather than at the
    ''' assertion.
    ''' </summary>
    Private Shared Function Num(ByVal t As TextBox) As Double
        Return Double.Parse(t.Text)
    End Function

    <Fact>
    Public Sub CompilaOrdine_IntestazioneRigheETotaliPerAliquota()
        Banco.Anagrafiche()
        Dim c = Nuovo(Of OrdiniCompilazione)()
        ' Each array is article code, quantity and customer. The water (…001) gets 10 for Negozio
        ' and 5 for Bar, and the bread (…002) gets 4 for Bar.
        Dim cod = Banco.CompilaOrdine(c, {"1A0000000000001", 10, "Negozio"}, {"1A0000000000002", 4, "Bar"}, {"1A0000000000001", 5, "Bar"})

        Dim ordine = Banco.Sql("SELECT NUMEROORDINE, DENOMINAZIONEFORNITORE, STATO FROM ORDINI WHERE CODICE = @p0", cod)
        Assert.Equal(7, CInt(ordine.Rows(0)("NUMEROORDINE")))
        ' STATO is 0 right after compiling. The receiving tests below expect 2 when a line is left
        ' to settle and 3 once the order is received or settled.
        Assert.Equal(0, CInt(ordine.Rows(0)("STATO")))
        ' The second customer of the water joins its line: two lines, three customer rows.
        Assert.Equal(2, Banco.Sql("SELECT CODICE FROM VOCIINORDINE WHERE CODORDINE = @p0", cod).Rows.Count)
        ' Customer rows carry only CODVOCE, so they are reached through the order's lines.
        ' Counting them per line gives water 2 plus bread 1.
        Assert.Equal(3, Banco.Sql("SELECT c.CODICE FROM VOCIINORDINE_CLIENTI c JOIN VOCIINORDINE v ON v.CODICE = c.CODVOCE WHERE v.CODORDINE = @p0", cod).Rows.Count)

        ' The totals text boxes are read only after the tab and the order in the totals combo are
        ' selected.
        c.TabControl.SelectedIndex = 3
        Banco.Campo(Of ComboBox)(c, "_cmbTotaliOrdineSelezionato").SelectedIndex = 0
        ' In the 20 bucket, the water's 15 pieces give an imponibile of 30, which is 2 each, and
        ' the tax is 30 × 0.22 = 6.6. The last argument of Assert.Equal is the number of decimal
        ' places compared.
        Assert.Equal(30.0, Num(Banco.Campo(Of TextBox)(c, "_txtImponibileVenti")), 2)
        Assert.Equal(6.6, Num(Banco.Campo(Of TextBox)(c, "_txtIvaVenti")), 2)
        ' In the 4 bucket, the bread's 4 pieces give 6, which is 1.5 each, and 6 × 0.04 = 0.24.
        Assert.Equal(6.0, Num(Banco.Campo(Of TextBox)(c, "_txtImponibileQuattro")), 2)
        Assert.Equal(0.24, Num(Banco.Campo(Of TextBox)(c, "_txtIvaQuattro")), 2)
        Assert.Empty(Banco.Messaggi)
    End Sub

    ''' <summary>
    ''' The water, also sold cheaper by a second supplier, loaded on the insert tab: Crea Ordine Alternativo with
    ''' the quantity empty asks for it and writes nothing; with a quantity it makes that supplier's order with the
    ''' water at its price; the order picked stays empty.
    ''' </summary>
    <Fact>
    Public Sub CreaOrdineAlternativo_OrdineAlFornitorePiuConveniente()
        Banco.Anagrafiche()
        ' FOR2 gets its own article (…003) named like the water but priced 1.5, so it is the
        ' cheaper choice.
        Banco.Sql("INSERT INTO FORNITORI (CODICE, DENOMINAZIONE, CODPAGAMENTO) VALUES ('FOR2', 'Grossista Due', 'PAG1')")
        Banco.Sql("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODFORNITORE, CODARTFORNITORE, PREZZO) VALUES ('1A0000000000003', 'Acqua minerale', 'FOR2', 'AQ02', 1.5)")
        Dim c = Nuovo(Of OrdiniCompilazione)()
        Dim cod = Banco.CompilaOrdine(c)
        ' The article loaded on the insert tab is the original water. The button reads it from
        ' c.Articolo.
        c.Articolo = Funzioni.GetArticoloFromCode("1A0000000000001")
        Banco.Campo(Of Button)(c, "_bnCreaOrdineAlternativo").PerformClick()
        ' When the first click comes with no quantity, no order is created for the second
        ' supplier, and exactly one message is raised (Single).
        Assert.Equal(0, Banco.Sql("SELECT CODICE FROM ORDINI WHERE DENOMINAZIONEFORNITORE = 'Grossista Due'").Rows.Count)
        Assert.Contains(_DG("08010515"), Banco.Messaggi.Single())
        ' The messages are cleared so that the final Assert.Empty looks only at the second click.
        Banco.Messaggi.Clear()
        Banco.Campo(Of TextBox)(c, "_txtQta").Text = "6"
        Banco.Campo(Of Button)(c, "_bnCreaOrdineAlternativo").PerformClick()

        Dim righe = Banco.Sql("SELECT o.CODICE, v.CODARTICOLO, v.PREZZO, k.QUANTITA FROM ORDINI o JOIN VOCIINORDINE v ON v.CODORDINE = o.CODICE " &
                              "JOIN VOCIINORDINE_CLIENTI k ON k.CODVOCE = v.CODICE WHERE o.DENOMINAZIONEFORNITORE = 'Grossista Due'")
        ' The new line keeps the original article code (…001) but takes FOR2's price. The price is
        ' formatted with the invariant culture so 1.5 reads "1.5" everywhere, and the whole
        ' quantity 6 prints without a separator.
        Assert.Equal({"1A0000000000001 1.5 6"}, righe.Rows.Cast(Of DataRow).Select(Function(r) r(1).ToString & " " & CDbl(r(2)).ToString(Globalization.CultureInfo.InvariantCulture) & " " & CDbl(r(3))))
        ' The order that was picked stays without lines.
        Assert.Equal(0, Banco.Sql("SELECT CODICE FROM VOCIINORDINE WHERE CODORDINE = @p0", cod).Rows.Count)
        ' The control's ORDINI table holds exactly two rows, in this order: the picked order
        ' first, then the new one.
        Assert.Equal({cod, righe.Rows(0)(0).ToString}, Banco.Campo(Of DataSet)(c, "_ds").Tables("ORDINI").Rows.Cast(Of DataRow).Select(Function(r) r("CODORDINE").ToString))
        Assert.Empty(Banco.Messaggi)
    End Sub

    <Fact>
    Public Sub SpedisciOrdine_ScriveIlFileOrdEMandaLaMail()
        ' Here interno:=True, and the sent file is looked for under "ORDINI INTERNI SPEDITI".
        Banco.Anagrafiche(interno:=True)
        Dim c = Nuovo(Of OrdiniCompilazione)()
        Dim cod = Banco.CompilaOrdine(c, {"1A0000000000001", 10, "Negozio"}, {"1A0000000000002", 4, "Bar"})
        Assert.True(c.Spedisci())
        Dim cartella = AppParameters.Path & "\ORDINI INTERNI SPEDITI\"
        ' The folder is created before sending. CreateDirectory does nothing if the folder already
        ' exists.
        Directory.CreateDirectory(cartella)

        Dim errore As Short = 0
        Using peer As New Banco.PeerSmtp()
            ' On failure, the collected messages are joined into the assertion text. errore must
            ' come back as 0.
            Assert.True(New InviaOrdine(_host(0), Nothing).SpedisciOrdine(cod, errore, True), String.Join("; ", Banco.Messaggi))
            Assert.Equal(0S, errore)
            ' Single: the peer received exactly one mail, which carries the supplier's address.
            Dim posta = peer.Ricevuti.Single()
            Assert.Contains("fornitore@fornitori.local", posta)
            Dim oggi = Now
            ' The file name is "7", then AppParameters.Azienda, then today's date as ddMMyyyy,
            ' then ".ord". The 7 is the same order number the first test expects from Anagrafiche.
            Dim nome = cartella & "7" & AppParameters.Azienda & oggi.ToString("ddMMyyyy") & ".ord"
            Assert.True(File.Exists(nome), nome)
            Dim righe = File.ReadAllLines(nome)
            Assert.Equal(2, righe.Length)
            ' Both lines of the file have the fixed width of 67 characters, one line per order
            ' line.
            Assert.Equal({67, 67}, righe.Select(Function(r) r.Length))
            ' The first line ends with the article code, padded, and the quantity 10 aligned to
            ' the right.
            Assert.EndsWith("1A0000000000001         10", righe(0))
            ' The mail text names the .ord file.
            Assert.Contains(Path.GetFileName(nome), posta)
        End Using
    End Sub

    <Fact>
    Public Sub SpedisciOrdine_ChiedeLaMailMancanteELaUsa()
        Banco.Anagrafiche(interno:=True, mail:=Nothing)
        Dim c = Nuovo(Of OrdiniCompilazione)()
        Dim cod = Banco.CompilaOrdine(c, {"1A0000000000001", 3, "Negozio"})
        Assert.True(c.Spedisci())
        Directory.CreateDirectory(AppParameters.Path & "\ORDINI INTERNI SPEDITI\")
        ' The delegate is set before SpedisciOrdine so that it can answer the form that asks for
        ' the missing address. It fills _txtIndirizzoMail in the _ctrlInserisciMail control and
        ' clicks _bnInserisce.
        Banco.Dialogo = Sub(f)
                            Dim m = Banco.Campo(Of Control)(f, "_ctrlInserisciMail")
                            Banco.Campo(Of TextBox)(m, "_txtIndirizzoMail").Text = "nuovo@fornitori.local"
                            Banco.Campo(Of Button)(m, "_bnInserisce").PerformClick()
                        End Sub

        Dim errore As Short = 0
        Using peer As New Banco.PeerSmtp()
            Assert.True(New InviaOrdine(_host(0), Nothing).SpedisciOrdine(cod, errore, True), String.Join("; ", Banco.Messaggi))
            Assert.Contains("nuovo@fornitori.local", peer.Ricevuti.Single())
        End Using
        ' Besides being used for the mail, the typed address ends up saved on supplier FOR1.
        Assert.Equal("nuovo@fornitori.local", Banco.Sql("SELECT MAIL FROM FORNITORI WHERE CODICE = 'FOR1'").Rows(0)(0).ToString())
    End Sub

    ''' <summary>
    ''' A sent order with these lines received in OrdiniRicezione: header clicked, its lines seen on the list page, its
    ''' first line clicked on the insert page, the list page seen again, delivery note typed, Ricevi.
    ''' </summary>
    Private Function Ricevi(ByVal daSaldare As Boolean, ParamArray righe()() As Object) As String
        Dim c = Nuovo(Of OrdiniCompilazione)()
        Dim cod = Banco.CompilaOrdine(c, righe)
        Assert.True(c.Spedisci())
        ' Only lines of the bread (…002) are marked to settle, with 1 arrived. The condition is on
        ' the article, so matching lines of every order are changed.
        If daSaldare Then Banco.Sql("UPDATE VOCIRICEVUTE SET DASALDARE = 1, QUANTITAARRIVATA = 1 WHERE CODVOCE IN (SELECT CODICE FROM VOCIINORDINE WHERE CODARTICOLO = '1A0000000000002')")
        Dim r = Nuovo(Of OrdiniRicezione)()
        ' InizializzaVariabiliMembro is called before the header grid is filled. Every test that
        ' drives OrdiniRicezione, OrdiniDaSaldare or OrdiniEvasi keeps this order.
        r.InizializzaVariabiliMembro()
        r.TabControl.SelectedIndex = 0
        r.CallPopolaGridIntestazioneOrdini()
        Banco.CliccaRiga(r, "_gridIntestazioni", "_gridIntestazioni_MouseDown", 0)
        r.TabControl.SelectedIndex = 2
        r.TabControl.SelectedIndex = 1
        Banco.CliccaRiga(r, "_gridUltimiArticoli", "_gridUltimiArticoli_MouseUp", 0)
        r.TabControl.SelectedIndex = 2
        ' The list page must show rows for the clicked header before Ricevi runs.
        Assert.NotEqual(0, Banco.Campo(Of DataGrid)(r, "_gridLista").VisibleRowCount)
        r.TabControl.SelectedIndex = 0
        Banco.Campo(Of TextBox)(r, "_txtNumeroDDT").Text = "DDT-15"
        Banco.Campo(Of ComboBox)(r, "_cmbDeposito").Text = "1"
        ' Ricevi needs the DDT number and the deposit set just above.
        Assert.True(r.Ricevi(), String.Join("; ", Banco.Messaggi))
        Return cod
    End Function

    <Fact>
    Public Sub RiceviOrdine_CaricaLaMerceEChiudeLOrdine()
        Banco.Anagrafiche()
        ' one line, as Crea Ordine Alternativo makes
        Dim cod = Ricevi(False, {"1A0000000000001", 10, "Negozio"})
        Dim o = Banco.Sql("SELECT STATO, NUMERODDT FROM ORDINI WHERE CODICE = @p0", cod)
        ' After receiving, STATO is 3 and the DDT number typed in the helper is saved on the
        ' order.
        Assert.Equal(3, CInt(o.Rows(0)("STATO")))
        Assert.Equal("DDT-15", o.Rows(0)("NUMERODDT").ToString())
        ' The stock is 15 after 10 arrive, so the water's stock before receipt was 5.
        Assert.Equal(15.0, CDbl(Banco.Sql("SELECT GIACENZA FROM ARTICOLI WHERE CODICE = '1A0000000000001'").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub SaldaOrdine_EvadeLOrdineDaSaldare()
        Banco.Anagrafiche()
        Dim cod = Ricevi(True, {"1A0000000000001", 10, "Negozio"}, {"1A0000000000002", 4, "Bar"})
        ' One bread line is to settle, so the order stops at STATO 2 instead of 3.
        Assert.Equal(2, CInt(Banco.Sql("SELECT STATO FROM ORDINI WHERE CODICE = @p0", cod).Rows(0)(0)))

        Dim s = Nuovo(Of OrdiniDaSaldare)()
        s.InizializzaVariabiliMembro()
        s.TabControl.SelectedIndex = 0
        s.CallPopolaGridIntestazioneOrdini()
        Banco.CliccaRiga(s, "_gridIntestazioni", "_gridIntestazioni_MouseDown", 0)
        Banco.Campo(Of TextBox)(s, "_txtNumeroDDT").Text = "DDT-16"
        Banco.Campo(Of ComboBox)(s, "_cmbDeposito").Text = "1"
        Assert.True(s.Salda(), String.Join("; ", Banco.Messaggi))
        ' Settling with a new DDT brings the order to 3.
        Assert.Equal(3, CInt(Banco.Sql("SELECT STATO FROM ORDINI WHERE CODICE = @p0", cod).Rows(0)(0)))
    End Sub

    ''' <summary>
    ''' An order to settle, water 10 and bread 4, one of each arrived: the bread's line picked in the last-items
    ''' grid, then the water's line in the article list and 2 typed: still owed is the water's 10 - 1 - 2.
    ''' </summary>
    <Fact>
    Public Sub DaSaldare_RigaDellaListaDopoLaGriglia_QuantitaDaSaldareDellaRigaScelta()
        Banco.Anagrafiche()
        Ricevi(True, {"1A0000000000001", 10, "Negozio"}, {"1A0000000000002", 4, "Bar"})
        ' Unlike the helper's update, this marks every received line, water included, with 1
        ' arrived.
        Banco.Sql("UPDATE VOCIRICEVUTE SET DASALDARE = 1, QUANTITAARRIVATA = 1")
        Dim s = Nuovo(Of OrdiniDaSaldare)()
        s.InizializzaVariabiliMembro()
        s.TabControl.SelectedIndex = 0
        s.CallPopolaGridIntestazioneOrdini()
        Banco.CliccaRiga(s, "_gridIntestazioni", "_gridIntestazioni_MouseDown", 0)
        s.TabControl.SelectedIndex = 1
        Banco.CliccaRiga(s, "_gridUltimiArticoli", "_gridUltimiArticoli_MouseUp", 0)
        ' Row 0 of the last-items grid is the bread.
        Assert.Equal("Pane", Banco.Campo(Of TextBox)(s, "_txtDenArticolo").Text)
        s.TabControl.SelectedIndex = 2
        Banco.Campo(Of ComboBox)(s, "_cmbListaOrdineSelezionato").SelectedIndex = 0
        Dim lista = CType(Banco.Campo(Of DataGrid)(s, "_gridLista").DataSource, DataTable)
        ' The water's row is found by its name, because its position in the list table is not
        ' fixed.
        Banco.CliccaRiga(s, "_gridLista", "_gridLista_MouseUp", lista.Rows.IndexOf(lista.Select("DENOMINAZIONEARTICOLO_OR_CLIENTE = 'Acqua minerale'")(0)))
        ' Clicking a list row switches back to the insert tab.
        Assert.Equal(1, s.TabControl.SelectedIndex)
        Banco.Campo(Of TextBox)(s, "_txtQta").Text = "2"
        ' Still owed: 10 ordered − 1 arrived − 2 typed = 7.
        Assert.Equal(7.0, Num(Banco.Campo(Of TextBox)(s, "_txtQtaDaSaldare")), 2)
    End Sub

    ''' <summary>
    ''' Two orders to settle: the water's line of the first picked in the last-items grid, then the second
    ''' order chosen (its lines go on top of the grid) and Cancella: no line is deleted, the first order's
    ''' bread that the old row number now points at included.
    ''' </summary>
    <Fact>
    Public Sub DaSaldare_CambioOrdineDopoLaGriglia_CancellaNonTogliAltreRighe()
        Banco.Anagrafiche()
        Ricevi(True, {"1A0000000000001", 10, "Negozio"}, {"1A0000000000002", 4, "Bar"})
        Ricevi(True, {"1A0000000000002", 3, "Bar"})
        ' All three received lines are marked: 2 from the first order and 1 from the second.
        Banco.Sql("UPDATE VOCIRICEVUTE SET DASALDARE = 1, QUANTITAARRIVATA = 1")
        Dim s = Nuovo(Of OrdiniDaSaldare)()
        s.InizializzaVariabiliMembro()
        s.TabControl.SelectedIndex = 0
        s.CallPopolaGridIntestazioneOrdini()
        Banco.CliccaRiga(s, "_gridIntestazioni", "_gridIntestazioni_MouseDown", 0)
        s.TabControl.SelectedIndex = 1
        ' Row 1 of the first order's grid is the water.
        Banco.CliccaRiga(s, "_gridUltimiArticoli", "_gridUltimiArticoli_MouseUp", 1)
        Assert.Equal("Acqua minerale", Banco.Campo(Of TextBox)(s, "_txtDenArticolo").Text)
        Banco.Campo(Of ComboBox)(s, "_cmbInsertOrdineSelezionato").SelectedIndex = 1
        s.Cancella()
        ' All 3 received lines remain.
        Assert.Equal(3, Banco.Sql("SELECT CODICE FROM VOCIRICEVUTE").Rows.Count)
    End Sub

    <Fact>
    Public Sub OrdiniEvasi_MostraGliArticoliDellOrdine()
        Banco.Anagrafiche()
        Ricevi(False, {"1A0000000000001", 10, "Negozio"}, {"1A0000000000002", 4, "Bar"})
        Dim e = Nuovo(Of OrdiniEvasi)()
        e.InizializzaVariabiliMembro()
        e.TabControl.SelectedIndex = 0
        e.CallPopolaGridIntestazioneOrdini()
        e.TabControl.SelectedIndex = 1
        Banco.Campo(Of ComboBox)(e, "_cmbListaOrdineSelezionato").SelectedIndex = 0
        Dim lista = CType(Banco.Campo(Of DataGrid)(e, "_gridLista").DataSource, DataTable)
        ' A non-empty BTNVEDI marks an article row, as opposed to a customer row under it.
        Dim articoli = lista.Select("BTNVEDI <> ''").Select(Function(r) r("DENOMINAZIONEARTICOLO_OR_CLIENTE").ToString()).ToList()
        Assert.Contains("Acqua minerale", articoli)
        Assert.Contains("Pane", articoli)
    End Sub

    <Fact>
    Public Sub ControlloSemplificato_PassaIlCodiceDellOrdineSelezionato()
        Banco.Anagrafiche()
        Dim c = Nuovo(Of OrdiniCompilazione)()
        Dim cod = Banco.CompilaOrdine(c, {"1A0000000000001", 2, "Negozio"})
        Assert.True(c.Spedisci())
        Dim r = Nuovo(Of OrdiniRicezione)()
        r.InizializzaVariabiliMembro()
        r.TabControl.SelectedIndex = 0
        r.CallPopolaGridIntestazioneOrdini()
        r.TabControl.SelectedIndex = 2
        Banco.Campo(Of ComboBox)(r, "_cmbListaOrdineSelezionato").SelectedIndex = 0
        Dim ricevuto As String = Nothing
        ' The handler captures the code the event carries. The expected value is the trimmed cod,
        ' so the stored code can carry padding.
        AddHandler r.openFormEasyControl, Sub(codice) ricevuto = codice
        Banco.Campo(Of Button)(r, "_bn_controllo_semplificato").PerformClick()
        Assert.Equal(cod.Trim(), ricevuto)
    End Sub

    <Fact>
    Public Sub CancellaRigaCliente_RiduceQuantitaETotaleDellArticolo()
        Banco.Anagrafiche()
        Dim c = Nuovo(Of OrdiniCompilazione)()
        Banco.CompilaOrdine(c, {"1A0000000000001", 10, "Negozio"}, {"1A0000000000001", 5, "Bar"})
        Dim ultimi = Banco.Campo(Of DataSet)(c, "_ds").Tables("ULTIMI_ARTICOLI")
        ' The index of the Bar customer row under the water, in the grid's ULTIMI_ARTICOLI table.
        Dim bar = ultimi.Rows.IndexOf(ultimi.Select("DENOMINAZIONEARTICOLO_OR_CLIENTE = 'Bar'")(0))
        ' Setting the private _rowUltArtIns does what a grid click would do and selects the Bar
        ' row for Cancella.
        c.GetType().GetField("_rowUltArtIns", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(c, bar)
        c.Cancella()
        Dim padre = ultimi.Select("BTNVEDI <> ''").Single()
        ' The quantity goes from 15 to 10 after removing Bar's 5. The total goes to 10 × 2 = 20.
        Assert.Equal(10.0, CDbl(padre("QUANTITAARTICOLO_OR_CLIENTE")))
        Assert.Equal(20.0, CDbl(padre("PREZZOTOTALE")))
    End Sub

    ''' <summary>
    ''' Two draft orders: the water's customer line of the first picked in the last-items grid, then the second
    ''' order chosen (its lines go on top of the grid) and Cancella: no customer line is deleted.
    ''' </summary>
    <Fact>
    Public Sub CancellaRigaCliente_DopoCambioOrdine_NonTogliAltreRighe()
        Banco.Anagrafiche()
        Dim cod = Banco.CompilaOrdine(Nuovo(Of OrdiniCompilazione)(), {"1A0000000000001", 10, "Negozio"}, {"1A0000000000002", 4, "Bar"})
        Banco.Sql("UPDATE ORDINI SET NUMEROORDINE = 6 WHERE CODICE = @p0", cod)
        Banco.CompilaOrdine(Nuovo(Of OrdiniCompilazione)(), {"1A0000000000002", 3, "Bar"})
        Dim c = Nuovo(Of OrdiniCompilazione)()
        c.InizializzaVariabiliMembro()
        c.CallPopolaGridIntestazioneOrdini()
        c.TabControl.SelectedIndex = 1
        Dim ordini = Banco.Campo(Of ComboBox)(c, "_cmbInsertOrdineSelezionato")
        ' The first order is selected before the grid click, so row 1 is its water line.
        ordini.SelectedIndex = 0
        Banco.CliccaRiga(c, "_gridUltimiArticoli", "_gridUltimiArticoli_MouseUp", 1)
        Assert.Equal("Acqua minerale", Banco.Campo(Of TextBox)(c, "_txtDenArticolo").Text)
        ordini.SelectedIndex = 1
        c.Cancella()
        ' All 3 customer rows remain: 2 from the first order and 1 from the second.
        Assert.Equal(3, Banco.Sql("SELECT CODICE FROM VOCIINORDINE_CLIENTI").Rows.Count)
    End Sub

    <Fact>
    Public Sub EliminaArticoliOrdine_SvuotaLOrdine()
        Banco.Anagrafiche()
        Dim c = Nuovo(Of OrdiniCompilazione)()
        Dim cod = Banco.CompilaOrdine(c, {"1A0000000000001", 10, "Negozio"}, {"1A0000000000002", 4, "Bar"})
        ' A return of 1 here comes with every line gone, while the order header stays.
        Assert.Equal(1, c.EliminaArticoliOrdine())
        Assert.Equal(0, Banco.Sql("SELECT CODICE FROM VOCIINORDINE WHERE CODORDINE = @p0", cod).Rows.Count)
        Assert.Equal(1, Banco.Sql("SELECT CODICE FROM ORDINI WHERE CODICE = @p0", cod).Rows.Count)
    End Sub
End Class
