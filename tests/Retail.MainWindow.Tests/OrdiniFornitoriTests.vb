Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>A110 supplier orders (A010 H02) and the search criteria of A111 (A117).</summary>
Public Class OrdiniFornitoriTests

    ''' <summary>
    ''' What Z010 finds when apri opens it and its search asks dialog T for the company (and today):
    ''' the grid's rows after the search. The search is clicked once the answering tick is over, so
    ''' that the criteria dialog it opens is answered too.
    ''' </summary>
    Private Shared Function Cerca(Of T As Form)(ByVal apri As Action, ByVal azienda As String) As Integer
        Dim righe As Integer = -1
        Banco.Dialoghi.Enqueue(Sub(z)
                                   Banco.Dialoghi.Enqueue(Sub(d)
                                                              Dim criteri = Application.OpenForms.OfType(Of T)().Single()
                                                              Dim aziende = Campo(Of ComboBox)(criteri, "_cmbAzienda")
                                                              Banco.Esegui(criteri, "_cmbAzienda_DropDown", aziende, EventArgs.Empty)
                                                              aziende.SelectedIndex = aziende.Items.IndexOf(azienda)
                                                              Banco.Clic(criteri, "_bnConfirm")
                                                          End Sub)
                                   z.BeginInvoke(Sub()
                                                     Banco.Clic(z, "_bnQuery")
                                                     Dim trovati = TryCast(Campo(Of Object)(z, "_gridData").DataSource, DataTable)
                                                     If trovati IsNot Nothing Then righe = trovati.Rows.Count
                                                     z.Close()
                                                 End Sub)
                               End Sub)
        apri()
        Return righe
    End Function

    ''' <summary>
    ''' The search criteria of Z010: received orders (A117, from A111's Ricerca), their internal DDTs
    ''' (A121, from A111's DDT printout) and issued documents (A134, as A130 opens the search).
    ''' </summary>
    <Fact>
    Public Sub RicercaPerAziendaEData_OrdiniRicevutiDdtInterniDocumenti()
        Banco.Prepara()
        Dim n As Long = Now.Ticks Mod 1000000000000L
        Banco.Sql("DELETE FROM ORDINIRICEVUTI WHERE CODAZIENDA = 'Z17'")
        Banco.Sql("DELETE FROM DOCUMENTI_EMESSI WHERE CODAZIENDA = 'Z17'")
        Banco.Sql("DELETE FROM AZIENDE WHERE CODICE = 'Z17'")
        Banco.Sql("INSERT INTO AZIENDE (CODICE, DENOMINAZIONE) VALUES ('Z17', @p0)", "FILIALE " & n)
        Banco.Sql("INSERT INTO ORDINIRICEVUTI (CODICE, KEYAZ, PROGID, NUMORDINE, CODAZIENDA, DATAORDINE) VALUES (@p0, 'Z17', 1, 41, 'Z17', @p1)", "R" & n, Now)
        Banco.Sql("INSERT INTO DDT_ORDINI_INTERNI (CODICE, KEYAZ, PROGID, CODORDINE, DATA) VALUES (@p0, 'Z17', 1, @p1, @p2)", "T" & n, "R" & n, Now)
        Banco.Sql("INSERT INTO DOCUMENTI_EMESSI (CODICE, TIPO, CODAZIENDA, NUMERO, DATA) VALUES (@p0, 'DDT', 'Z17', 12, @p1)", "E" & n, Now)
        Using f As New A111_OrdiniRicevuti(Nothing, Nothing, 0, 0)
            f.Show()
            Assert.Equal(1, Cerca(Of A117_OrdiniRicevutiDatiRicerca)(Sub() Banco.Clic(f, "_bnRicerca"), "FILIALE " & n))
            Assert.Equal(1, Cerca(Of A121_OrdiniRicevutiDatiRicercaDDT)(Sub() Banco.Clic(f, "_bnStampaDDTs"), "FILIALE " & n))
            Assert.Equal(1, Cerca(Of A134_DocumentisticaDatiRicerca)(
                         Sub() Call New Z010_RicercaGeneralizzata(f, Nothing, 0, 0, "DDT_EMESSI", Values.ValueCallerToReturned.ddtemessi, Values.ModalityQuery.Documentistica, "", Values.Applicativo.Retail).ShowDialog(f),
                         "FILIALE " & n))
        End Using
        Assert.Empty(Banco.Messaggi)
    End Sub

    ''' <summary>The sent order received whole in A110's receiving tab: its DDT, deposit 1, then Sposta.</summary>
    Private Shared Sub Ricevi(ByVal a As A110_Ordini, ByVal cod As String, ByVal n As Long)
        Campo(Of RadioButton)(a, "_rbRicezione").Checked = True
        Dim r = Campo(Of LIBOrdini.OrdiniRicezione)(a, "_ordiniRicezioneControl")
        ScegliOrdine(r, "ORDINI_SPEDITI", cod)
        Campo(Of TextBox)(r, "_txtNumeroDDT").Text = "DDT-" & n
        Campo(Of ComboBox)(r, "_cmbDeposito").Text = "1"
        Banco.Clic(a, "_bnSpostaOrdine")
    End Sub

    ''' <summary>The header of the order cod clicked in the control's header grid (table tabella of its DataSet).</summary>
    Private Shared Sub ScegliOrdine(ByVal c As Control, ByVal tabella As String, ByVal cod As String)
        Dim t = Campo(Of DataSet)(c, "_ds").Tables(tabella)
        Clicca(c, "_gridIntestazioni", "_gridIntestazioni_MouseDown", t.Rows.IndexOf(t.Select("CODORDINE = '" & cod & "'")(0)))
    End Sub

    ''' <summary>A click (its mouse handler) on row riga of one of the control's grids, off the button column.</summary>
    Private Shared Sub Clicca(ByVal c As Control, ByVal griglia As String, ByVal gestore As String, ByVal riga As Integer)
        Dim g = Campo(Of DataGrid)(c, griglia)
        Application.DoEvents()
        g.CurrentRowIndex = riga
        Application.DoEvents()
        For y = 0 To g.Height - 1 Step 2
            For x = 8 To g.Width - 1 Step 8
                Dim h = g.HitTest(x, y)
                If h.Row = riga AndAlso h.Column > 0 Then
                    Banco.Esegui(c, gestore, g, New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
                    Return
                End If
            Next
        Next
        Throw New Exception("row " & riga & " not shown")
    End Sub

    ''' <summary>
    ''' An order for a new external supplier (or the one named) compiled in A110 (order tab, Inserisci,
    ''' then two lines of articles 1AGA/1AGB + n, stock 5, price 2) and its header clicked; returns the order's code.
    ''' </summary>
    Private Shared Function Compila(ByVal a As A110_Ordini, ByVal n As Long, Optional ByVal conRighe As Boolean = True,
                                    Optional ByVal fornitore As String = Nothing) As String
        If fornitore Is Nothing Then
            fornitore = "GROSSISTA " & n
            Banco.Sql("INSERT INTO FORNITORI (CODICE, DENOMINAZIONE, MAIL, INTERNO, INDIRIZZO, CAP, COMUNE, PROVINCIA, PIVA, CFISC) " &
                      "VALUES (@p0, @p1, 'grossista@fornitori.local', 0, 'Via Roma 1', '00100', 'Roma', 'RM', '01234567890', '01234567890')", "FG" & n, fornitore)
        End If
        Banco.Sql("INSERT INTO CLIENTI (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", "CG" & n, "BANCO " & n)
        Banco.Sql("INSERT INTO TIPOLOGIEPAGAMENTI (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", "PG" & n, "RIMESSA " & n)
        For Each x In {"A", "B"}
            Banco.Sql("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODFORNITORE, CODARTFORNITORE, PREZZO, PREZZOVENDITA, ALIQUOTAIVA, GIACENZA) " &
                      "SELECT @p0, @p1, CODICE, @p3, 2, 4, 22, 5 FROM FORNITORI WHERE DENOMINAZIONE = @p2", "1AG" & x & n, "ORDINATO " & x, fornitore, x & "01")
        Next
        Dim c = Campo(Of LIBOrdini.OrdiniCompilazione)(a, "_ordiniCompilazioneControl")
        c.TabControl.SelectedIndex = 0
        c.Fornitore = fornitore
        Campo(Of TextBox)(c, "_txtNOrd").Text = "8"
        Campo(Of ComboBox)(c, "_cmbPagamenti").Text = "RIMESSA " & n
        Banco.Clic(a, "_bnInserisci")
        c.TabControl.SelectedIndex = 1
        Dim ordini = Campo(Of ComboBox)(c, "_cmbInsertOrdineSelezionato")
        ordini.SelectedIndex = ordini.Items.Count - 1
        Dim cod = c.CodiceOrdineCorrente
        For Each v In If(conRighe, {New With {.a = "A", .q = 10}, New With {.a = "B", .q = 4}}, {})
            c.Articolo = LIBOrdini.Funzioni.GetArticoloFromCode("1AG" & v.a & n)
            Campo(Of TextBox)(c, "_txtQta").Text = CStr(v.q)
            Campo(Of ComboBox)(c, "_cmbClienti").Text = "BANCO " & n
            Assert.True(c.Inserisci(), cod & ": " & String.Join("; ", Banco.Messaggi))
        Next
        c.TabControl.SelectedIndex = 0
        ScegliOrdine(c, "ORDINI", cod)
        Return cod
    End Function

    ''' <summary>
    ''' A110 as A010 opens it (H02): an order compiled for an external supplier, sent, printed and received
    ''' with one line short (its line clicked, the quantity arrived typed and marked to be settled: what
    ''' arrived goes into stock), settled (the rest goes into stock), and then among the fulfilled.
    ''' </summary>
    <Fact>
    Public Sub OrdineFornitore_CompilatoSpeditoRicevutoSaldato()
        Dim n As Long = Now.Ticks Mod 1000000000000L
        Using w = Sala.Principale()
            Sala.Ferma()
            Dim a = Sala.Apri(Of A110_Ordini)(w, "_pbp_X04 _pbp_S02")
            Dim cod = Compila(a, n)
            Banco.Clic(a, "_bnSpostaOrdine")
            ' A110 sends with esegui False: the order is moved to the sent ones, no mail leaves.
            Assert.Equal(1, CInt(Banco.Tabella("SELECT STATO FROM ORDINI WHERE CODICE = @p0", cod).Rows(0)(0)))
            Campo(Of RadioButton)(a, "_rbRicezione").Checked = True
            Dim r = Campo(Of LIBOrdini.OrdiniRicezione)(a, "_ordiniRicezioneControl")
            ScegliOrdine(r, "ORDINI_SPEDITI", cod)
            r.TabControl.SelectedIndex = 1
            BCorto(a, r, cod)
            r.TabControl.SelectedIndex = 0
            ScegliOrdine(r, "ORDINI_SPEDITI", cod)
            ' the order being received prints its rows
            Premi(r, "_bnStampaReport")
            Dim viewer = Campo(Of ReportViewer)(a, "_frmViewer")
            Dim pdf = viewer.GetDiskFileName() & ".pdf"
            viewer.Close()
            Assert.Contains("SP_READ_ORDINE \(2 rows\)", Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(pdf)))
            File.Delete(pdf)
            Campo(Of TextBox)(r, "_txtNumeroDDT").Text = "DDT-" & n
            Campo(Of ComboBox)(r, "_cmbDeposito").Text = "1"
            Banco.Clic(a, "_bnSpostaOrdine")
            Assert.Equal(2, CInt(Banco.Tabella("SELECT STATO FROM ORDINI WHERE CODICE = @p0", cod).Rows(0)(0)))
            Dim g = Banco.Tabella("SELECT CODICE, GIACENZA FROM ARTICOLI WHERE CODICE IN (@p0, @p1) ORDER BY CODICE", "1AGA" & n, "1AGB" & n)
            Assert.Equal({15.0, 6.0}, g.Rows.Cast(Of DataRow).Select(Function(x) CDbl(x(1))))
            Campo(Of RadioButton)(a, "_rbDaSaldare").Checked = True
            Dim s = Campo(Of LIBOrdini.OrdiniDaSaldare)(a, "_ordiniDaSaldareControl")
            ScegliOrdine(s, "ORDINI_DA_SALDARE", cod)
            Campo(Of TextBox)(s, "_txtNumeroDDT").Text = "DDT-S" & n
            Campo(Of ComboBox)(s, "_cmbDeposito").Text = "1"
            Banco.Clic(a, "_bnSpostaOrdine")
            Assert.Equal(3, CInt(Banco.Tabella("SELECT STATO FROM ORDINI WHERE CODICE = @p0", cod).Rows(0)(0)))
            ' settled: the three B still due go into stock
            g = Banco.Tabella("SELECT CODICE, GIACENZA FROM ARTICOLI WHERE CODICE IN (@p0, @p1) ORDER BY CODICE", "1AGA" & n, "1AGB" & n)
            Assert.Equal({15.0, 9.0}, g.Rows.Cast(Of DataRow).Select(Function(x) CDbl(x(1))))
            Campo(Of RadioButton)(a, "_rbEvasi").Checked = True
            Dim evasi = Campo(Of DataSet)(Campo(Of LIBOrdini.OrdiniEvasi)(a, "_ordiniEvasiControl"), "_ds").Tables("ORDINI_EVASI")
            Assert.Single(evasi.Select("CODORDINE = '" & cod & "'"))
            a.Close()
        End Using
        Assert.Empty(Banco.Messaggi.Where(Function(m) Not m.EndsWith("?")))
    End Sub

    ''' <summary>
    ''' A110 (H02): an internal supplier's order, sent, then picked in the receiving tab's insert page, and
    ''' received with B short (to be settled), then picked in the to-be-settled tab's insert page: the unit
    ''' stays locked in both, as in the order tab.
    ''' </summary>
    <Fact>
    Public Sub OrdineFornitoreInterno_RicezioneEDaSaldareConUnitaBloccata()
        Dim n As Long = Now.Ticks Mod 1000000000000L
        Using w = Sala.Principale()
            Sala.Ferma()
            Banco.Sql("INSERT INTO FORNITORI (CODICE, DENOMINAZIONE, MAIL, INTERNO) VALUES (@p0, @p1, 'filiale@fornitori.local', 1)", "FI" & n, "FILIALE " & n)
            Using a = Sala.Apri(Of A110_Ordini)(w, "_pbp_X04 _pbp_S02")
                Dim cod = Compila(a, n, fornitore:="FILIALE " & n)
                Banco.Clic(a, "_bnSpostaOrdine")
                Campo(Of RadioButton)(a, "_rbRicezione").Checked = True
                Dim r = Campo(Of LIBOrdini.OrdiniRicezione)(a, "_ordiniRicezioneControl")
                ScegliOrdine(r, "ORDINI_SPEDITI", cod)
                r.TabControl.SelectedIndex = 1
                Assert.False(Campo(Of ComboBox)(r, "_cmbUnita").Enabled)
                BCorto(a, r, cod)
                r.TabControl.SelectedIndex = 0
                Ricevi(a, cod, n)
                Campo(Of RadioButton)(a, "_rbDaSaldare").Checked = True
                Dim s = Campo(Of LIBOrdini.OrdiniDaSaldare)(a, "_ordiniDaSaldareControl")
                ScegliOrdine(s, "ORDINI_DA_SALDARE", cod)
                s.TabControl.SelectedIndex = 1
                Assert.False(Campo(Of ComboBox)(s, "_cmbUnita").Enabled)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' A110 (H02): of two orders compiled, the last (the grid's last row, its current one) is sent; then a row left in
    ''' the order grid clicked with the mouse (button down and up through the grid, which takes the focus) is loaded,
    ''' with no exception (the main window would close on it).
    ''' </summary>
    <Fact>
    Public Sub OrdineSpedito_RigaRimastaCliccata()
        Dim n As Long = Now.Ticks Mod 1000000000000L
        Dim eccezioni As New List(Of Exception), letto As String = Nothing, atteso As String = Nothing
        Using w = Sala.Principale()
            Sala.Ferma()
            Dim a = Sala.Apri(Of A110_Ordini)(w, "_pbp_X04 _pbp_S02")
            Compila(a, n, False)
            Compila(a, n + 1)
            Banco.Clic(a, "_bnSpostaOrdine")
            Dim c = Campo(Of LIBOrdini.OrdiniCompilazione)(a, "_ordiniCompilazioneControl")
            Dim g = Campo(Of DataGrid)(c, "_gridIntestazioni")
            ' the first row's place, under the column headers (60 px in: the supplier's column)
            Dim y = 0
            While g.HitTest(60, y).Type = DataGrid.HitTestType.ColumnHeader
                y += 1
            End While
            atteso = CStr(CType(g.DataSource, DataTable).Rows(0)("CODORDINE"))
            Try
                For Each m In {&H201, &H202}
                    Banco.Esegui(g, "WndProc", Message.Create(g.Handle, m, New IntPtr(If(m = &H201, 1, 0)), New IntPtr(((y + 5) << 16) Or 60)))
                Next
            Catch ex As Reflection.TargetInvocationException
                eccezioni.Add(ex.InnerException)
            End Try
            letto = c.CodiceOrdineCorrente
            a.Close()
        End Using
        Assert.Empty(eccezioni)
        Assert.Equal(atteso, letto)
    End Sub

    ''' <summary>
    ''' A110 (H02) for a company whose one order, compiled (two articles, one alternative supplier shown) and sent, leaves
    ''' the order tab empty: on each of its four tabs, before an order is picked, each page's grid clicked with the mouse,
    ''' then a text box of the page: no exception (the main window would ask to close), no error message.
    ''' </summary>
    <Fact>
    Public Sub GriglieVuote_CliccateELasciate()
        Dim n As Long = Now.Ticks Mod 1000000000000L
        Dim eccezioni As New List(Of String), azienda = AppParameters._radiceAzienda
        Using w = Sala.Principale()
            Sala.Ferma()
            AppParameters._radiceAzienda = "Y54"
            Try
                Using a = Sala.Apri(Of A110_Ordini)(w, "_pbp_X04 _pbp_S02")
                    Compila(a, n)
                    Banco.Clic(a, "_bnSpostaOrdine")
                    For Each t In {"Compilazione", "Ricezione", "Evasi", "DaSaldare"}
                        Campo(Of RadioButton)(a, "_rb" & t).Checked = True
                        Dim schede = Campo(Of TabControl)(Campo(Of Control)(a, "_ordini" & t & "Control"), "TabControl")
                        For Each p As TabPage In schede.TabPages
                            schede.SelectedTab = p
                            Application.DoEvents()
                            For Each g In Tutti(p).OfType(Of DataGrid)().Where(Function(x) x.Visible)
                                For Each c As Control In {g, Tutti(p).OfType(Of TextBox)().First(Function(x) x.Visible AndAlso x.Enabled)}
                                    Try
                                        For Each m In {&H201, &H202}
                                            Banco.Esegui(c, "WndProc", Message.Create(c.Handle, m, New IntPtr(If(m = &H201, 1, 0)), New IntPtr((Math.Min(45, c.Height \ 2) << 16) Or Math.Min(60, c.Width \ 2))))
                                        Next
                                    Catch ex As Reflection.TargetInvocationException
                                        eccezioni.Add(t & " " & g.Name & ": " & ex.InnerException.Message)
                                    End Try
                                Next
                            Next
                        Next
                    Next
                End Using
            Finally
                AppParameters._radiceAzienda = azienda
            End Try
        End Using
        Assert.Empty(eccezioni)
        Assert.Empty(Banco.Messaggi.Where(Function(m) Not m.EndsWith("?")))
    End Sub

    ''' <summary>On the receiving tab's insert page: B arrives short, one piece, the rest to be settled.</summary>
    Private Shared Sub BCorto(ByVal a As A110_Ordini, ByVal r As LIBOrdini.OrdiniRicezione, ByVal cod As String)
        Dim righe = CType(Campo(Of DataGrid)(r, "_gridUltimiArticoli").DataSource, DataTable)
        Clicca(r, "_gridUltimiArticoli", "_gridUltimiArticoli_MouseUp",
               righe.Rows.IndexOf(righe.Select("CODICEORDINE = '" & cod & "' AND DENOMINAZIONEARTICOLO_OR_CLIENTE = 'ORDINATO B'")(0)))
        Campo(Of TextBox)(r, "_txtQta").Text = "1"
        Campo(Of CheckBox)(r, "_chkDaSaldare").Checked = True
        Banco.Clic(a, "_bnInserisci")
    End Sub

    ''' <summary>A click on a button inside one of A110's order controls.</summary>
    Private Shared Sub Premi(ByVal c As Control, ByVal pulsante As String)
        GetType(Control).GetMethod("InvokeOnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {Campo(Of Control)(c, pulsante), EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' A110 on a compiled order: prices re-read from the articles, the generic document, tobacco report,
    ''' revenue stamps and U88 printouts to the report stand-in's PDF, the Logista .xls (tobacco module).
    ''' </summary>
    <Fact>
    Public Sub OrdineFornitore_RivalorizzaStampeELogista()
        Banco.Prepara()
        Dim n As Long = Now.Ticks Mod 1000000000000L
        Dim moduli = GetType(GUARDIAN).GetField("_Moduli", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic)
        Dim prima = moduli.GetValue(Nothing)
        Dim excel = Libreria_Impostazioni._VG_esporta_ordine_logista_su_excel
        Dim pdf = Path.Combine(Path.GetTempPath(), "ordine-" & n & "-")
        Dim xls As String = ""
        Dim effettivi = Path.Combine(Environment.CurrentDirectory, "..", "..", "Reports", "Effettivi")
        Dim gia = Directory.GetFiles(effettivi, "*", SearchOption.AllDirectories)
        Try
            Using a As New A110_Ordini(Nothing, Nothing, 0D, 0D)
                a.Show()
                Dim cod = Compila(a, n)
                Dim c = Campo(Of LIBOrdini.OrdiniCompilazione)(a, "_ordiniCompilazioneControl")
                Banco.Sql("UPDATE ARTICOLI SET PREZZO = 3 WHERE CODICE = @p0", "1AGA" & n)
                Banco.Clic(a, "_bnRivalorizzaPrezzi")
                Dim prezzi = Banco.Tabella("SELECT PREZZO FROM VOCIINORDINE WHERE CODORDINE = @p0 ORDER BY CODARTICOLO", cod).Rows.Cast(Of DataRow).Select(Function(x) CDbl(x(0)))
                Assert.True(prezzi.SequenceEqual({3.0, 2.0}), String.Join("; ", Banco.Messaggi) & " | " & c.DatiOrdineCompilazione.CodiceOrdine & " | " & String.Join(",", prezzi))

                Premi(c, "_bnStampaReport")
                Dim viewer = Campo(Of ReportViewer)(a, "_frmViewer")
                Dim generico = viewer.GetDiskFileName() & ".pdf"
                viewer.Close()
                Dim documento = Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(generico))
                Assert.Contains("DestinatarioR1 = GROSSISTA " & n, documento)
                Assert.Contains("SP_READ_ORDINE \(2 rows\)", documento)
                Assert.Contains("B01 | ORDINATO B | 4 | PZ | 2 | 8", documento)
                File.Delete(generico)
                For Each p In {"_bnStampaReportTabacchi", "_bn_valori_bollati", "_bnU88Pat"}
                    Dim nome = pdf & p & ".pdf"
                    ' exported once the viewer has loaded its report
                    Banco.Dialoghi.Enqueue(Sub(v) v.BeginInvoke(Sub()
                                                                    CType(v, NuovaReportViewer).EsportazioneReport(nome)
                                                                    v.Close()
                                                                End Sub))
                    Premi(c, p)
                    Assert.True(File.Exists(nome), p & ": " & String.Join("; ", Banco.Messaggi))
                    Assert.Contains("ORDINATO B", Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(nome)))
                Next

                moduli.SetValue(Nothing, CLng(prima) Or 1L)
                Libreria_Impostazioni._VG_esporta_ordine_logista_su_excel = True
                Banco.Clic(a, "_bnLogista")
                xls = AppParameters.PercorsoLogista & Libreria_Impostazioni._VG_file_excel
                Assert.True(File.Exists(xls), xls & ": " & String.Join("; ", Banco.Messaggi))
                Dim foglio = Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(xls))
                Assert.Contains("A01", foglio)
                Assert.Contains("B01", foglio)
            End Using
        Finally
            moduli.SetValue(Nothing, prima)
            Libreria_Impostazioni._VG_esporta_ordine_logista_su_excel = excel
            For Each f In Directory.GetFiles(Path.GetTempPath(), "ordine-" & n & "-*")
                File.Delete(f)
            Next
            If File.Exists(xls) Then File.Delete(xls)
            ' the revenue stamps and U88 printouts save their own copy there
            For Each f In Directory.GetFiles(effettivi, "*", SearchOption.AllDirectories).Except(gia)
                File.Delete(f)
            Next
        End Try
    End Sub

    ''' <summary>
    ''' A110's automatic internal order (A118, behind the MULTIAZIENDA module): the draft order gets what
    ''' the customer picked in its list still awaits on its received internal orders; without the module, only a message.
    ''' </summary>
    <Fact>
    Public Sub OrdineAutomaticoInterni_DalResiduoDelCliente()
        Banco.Prepara()
        Dim n As Long = Now.Ticks Mod 1000000000000L
        Dim moduli = GetType(GUARDIAN).GetField("_Moduli", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic)
        Dim prima = CLng(moduli.GetValue(Nothing))
        Try
            Using a As New A110_Ordini(Nothing, Nothing, 0D, 0D)
                a.Show()
                Dim cod = Compila(a, n, conRighe:=False)
                Banco.Sql("INSERT INTO ORDINIRICEVUTI (CODICE, KEYAZ, PROGID, NUMORDINE, CODAZIENDA, DATAORDINE, CODCLIENTE) VALUES (@p0, 'Z18', 1, 5, 'Z18', @p1, @p2)", "R" & n, Now, "CG" & n)
                Banco.Sql("INSERT INTO DETTAGLIO_ORDINIRICEVUTI (CODORDINE, CODARTICOLO, QTA, QTAEVASA) VALUES (@p0, @p1, 6, 2), (@p0, @p2, 3, 3)", "R" & n, "1AGA" & n, "1AGB" & n)
                moduli.SetValue(Nothing, prima And Not 64L)
                Banco.Clic(a, "_bnAddOrdInt")
                Assert.Equal({Libreria_Impostazioni.FUNZIONALITA_NON_PRESENTE}, Banco.Messaggi)
                moduli.SetValue(Nothing, prima Or 64L)
                Banco.Dialoghi.Enqueue(Sub(d)
                                           Dim clienti = Campo(Of ComboBox)(d, "_cmbClienti")
                                           GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(clienti, {EventArgs.Empty})
                                           clienti.SelectedIndex = clienti.Items.IndexOf("BANCO " & n)
                                           Banco.Clic(d, "_bnEsegui")
                                       End Sub)
                Banco.Clic(a, "_bnAddOrdInt")
                Dim righe = Banco.Tabella("SELECT v.CODARTICOLO, c.QUANTITA FROM VOCIINORDINE v JOIN VOCIINORDINE_CLIENTI c ON c.CODVOCE = v.CODICE WHERE v.CODORDINE = @p0", cod)
                Assert.Equal({"1AGA" & n & ":4"}, righe.Rows.Cast(Of DataRow).Select(Function(x) x(0).ToString & ":" & CDbl(x(1))))
            End Using
        Finally
            moduli.SetValue(Nothing, prima)
        End Try
    End Sub

    ''' <summary>
    ''' A115 (A010 H06): articles read by barcode and given a quantity in A116, for one company and two
    ''' of its deposits; Registra (A119/A120 progress) makes one order per deposit and mails each.
    ''' </summary>
    <Fact>
    Public Sub OrdiniInterni_PerDepositoDaBarcode()
        Banco.Prepara()
        Dim n As Long = Now.Ticks Mod 1000000000000L
        Banco.Sql("DELETE FROM ORDINIINTERNIBUFFER")
        Banco.Sql("DELETE FROM DEPOSITIAZIENDE WHERE CODAZIENDA = 'Z16'")
        Banco.Sql("DELETE FROM AZIENDE WHERE CODICE = 'Z16'")
        Banco.Sql("INSERT INTO AZIENDE (CODICE, DENOMINAZIONE) VALUES ('Z16', @p0)", "FILIALE " & n)
        For Each d In {"1", "2"}
            Banco.Sql("INSERT INTO DEPOSITIAZIENDE (CODAZIENDA, DENOMINAZIONE) VALUES ('Z16', @p0)", "MAG" & d)
            Banco.Sql("INSERT INTO FORNITORI (CODICE, DENOMINAZIONE, INTERNO, MAIL) VALUES (@p0, @p1, 1, @p2)", "FD" & d & n, "FILIALE " & n & " MAG" & d, "mag" & d & "@filiale.local")
            Banco.Sql("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODEBARCODE, PREZZO) VALUES (@p0, @p1, @p2, 1)", "D" & d & n, "INTERNO " & d, "81" & d & n)
        Next
        Dim peer As New SmtpPeer(25)
        Try
            Using f As New A115_OrdiniCreazioneInterni(Nothing, Nothing, 0, 0)
                f.Show()
                Dim azienda = Campo(Of ComboBox)(f, "_cmbAzienda"), deposito = Campo(Of ComboBox)(f, "_cmbDeposito")
                Banco.Esegui(f, "_cmbAzienda_DropDown", azienda, EventArgs.Empty)
                azienda.Text = "FILIALE " & n
                For Each d In {"1", "2"}
                    Banco.Esegui(f, "_cmbDeposito_DropDown", deposito, EventArgs.Empty)
                    deposito.Text = "MAG" & d
                    Dim quantita = If(d = "1", "3", "5")
                    Banco.Dialoghi.Enqueue(Sub(q)
                                               Campo(Of TextBox)(q, "_txtQta").Text = quantita
                                               Banco.Clic(q, "_bnInserisce")
                                           End Sub)
                    Dim barcode = Campo(Of TextBox)(f, "_txtCodiceABarre")
                    barcode.Text = "81" & d & n
                    Banco.Esegui(f, "_txtCodiceABarre_KeyPress", barcode, New KeyPressEventArgs(ChrW(13)))
                Next
                Banco.Clic(f, "_bnRegistra")
                Dim inizio = Now
                While peer.Messaggi.Count < 2 AndAlso (Now - inizio).TotalSeconds < 10
                    Application.DoEvents()
                End While
                Assert.Empty(Banco.Messaggi)
            End Using
            Dim righe = Banco.Tabella("SELECT o.DENOMINAZIONEFORNITORE, v.CODARTICOLO, c.QUANTITA FROM ORDINI o JOIN VOCIINORDINE v ON v.CODORDINE = o.CODICE " &
                                      "JOIN VOCIINORDINE_CLIENTI c ON c.CODVOCE = v.CODICE WHERE v.CODARTICOLO IN (@p0, @p1) ORDER BY v.CODARTICOLO", "D1" & n, "D2" & n)
            Assert.Equal({"MAG1 D1" & n & " 3", "MAG2 D2" & n & " 5"}, righe.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString.Split(" "c).Last & " " & r(1) & " " & CDbl(r(2))))
            Assert.Equal(2, peer.Messaggi.Count)
        Finally
            peer.Ferma()
        End Try
    End Sub

    ''' <summary>
    ''' A supplier saved through A040 (A010 C01): name, street, a town whose postcode and province are
    ''' known, tax codes, payment, and the bank and agency as their searches hand them back; returns its name.
    ''' </summary>
    Private Shared Function FornitoreDaA040(ByVal w As A010_Principale, ByVal n As Long) As String
        Dim comune = (n Mod 100000).ToString("00000")
        Banco.Sql("DELETE FROM COMUNE WHERE CODICE = @p0", comune)
        Banco.Sql("INSERT INTO COMUNE (CODICE, DESCRIZIONE, CAP, PROV) VALUES (@p0, @p1, '06100', 'PG')", comune, "COMUNE " & n)
        Banco.Sql("INSERT INTO BANCHE (CODICE, DENOMINAZIONE, ABI) VALUES (@p0, @p1, '01005')", "BF" & n, "BANCA " & n)
        Banco.Sql("INSERT INTO AGENZIEBANCARIE (CODICE, DENOMINAZIONE, CAB) VALUES (@p0, @p1, '03200')", "AF" & n, "AGENZIA " & n)
        Banco.Sql("INSERT INTO TIPOLOGIEPAGAMENTI (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", "PF" & n, "BONIFICO " & n)
        Using f = Sala.Apri(Of A040_Fornitori)(w, "_pbp_X01 _pbp_S03 _pbp_S01")
            f.Banca = New Values.Banca With {.codice = "BF" & n, .denominazione = "BANCA " & n, .abi = "01005"}
            f.Agenzia = New Values.Agenzia With {.codice = "AF" & n, .denominazione = "AGENZIA " & n, .cab = "03200", .frazione = ""}
            Dim campi = {"_txtDenominazione", "FORNITORE " & n, "_txtVia", "VIA PO 1", "_cmbComune", "COMUNE " & n,
                         "_txtIva", "01234567890", "_txtCodFiscale", "01234567890", "_cmbPagamenti", "BONIFICO " & n}
            For i = 0 To campi.Length - 1 Step 2
                Campo(Of Control)(f, campi(i)).Text = campi(i + 1)
            Next
            Banco.Clic(f, "_bnInserisce")
        End Using
        Return "FORNITORE " & n
    End Function

    ''' <summary>
    ''' An article made in A030 (A010 B01) for a supplier made in A040 is ordered in A110 (H02) by its
    ''' barcode, sent and received: what arrived goes into its stock.
    ''' </summary>
    <Fact>
    Public Sub ArticoloDiA030_OrdinatoERicevutoInGiacenza()
        Dim n As Long = Now.Ticks Mod 1000000000000L
        Using w = Sala.Principale()
            Sala.Ferma()
            Dim fornitore = FornitoreDaA040(w, n)
            Banco.Sql("INSERT INTO MARCHE (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", "MA" & n)
            Banco.Sql("INSERT INTO CATEGORIE (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", "CA" & n)
            Using f = Sala.Apri(Of A030_ArticoliAnagrafica)(w, "_pbp_X01 _pbp_S02 _pbp_S01")
                Dim campi = {"_txtDenominazione", "ARTICOLO " & n, "_txtCodiceABarre", "83" & n, "_txtMarca", "MA" & n, "_txtCategoria", "CA" & n,
                             "_txtFornitore", fornitore, "_txtPrezzoAcquisto", "2", "_txtPrezzoVendita", "3", "_txtPeso", "0",
                             "_cmbUdmAcquisto", "PEZZI", "_cmbUdmVendita", "PEZZI", "_cmbUdmRiordino", "PEZZI"}
                For i = 0 To campi.Length - 1 Step 2
                    Campo(Of Control)(f, campi(i)).Text = campi(i + 1)
                Next
                Banco.Clic(f, "_bnInserisci")
            End Using
            Using a = Sala.Apri(Of A110_Ordini)(w, "_pbp_X04 _pbp_S02")
                Dim cod = Compila(a, n, conRighe:=False, fornitore:=fornitore)
                Dim c = Campo(Of LIBOrdini.OrdiniCompilazione)(a, "_ordiniCompilazioneControl")
                c.TabControl.SelectedIndex = 1
                Dim ordini = Campo(Of ComboBox)(c, "_cmbInsertOrdineSelezionato")
                ordini.SelectedIndex = ordini.Items.Count - 1
                Dim barcode = Campo(Of TextBox)(c, "_txtBarcodeArticolo")
                barcode.Text = "83" & n
                Banco.Esegui(c, "_txtBarcodeArticolo_KeyDown", barcode, New KeyEventArgs(Keys.Enter))
                Campo(Of TextBox)(c, "_txtQta").Text = "6"
                Campo(Of ComboBox)(c, "_cmbClienti").Text = "BANCO " & n
                Banco.Clic(a, "_bnInserisci")
                c.TabControl.SelectedIndex = 0
                ScegliOrdine(c, "ORDINI", cod)
                Banco.Clic(a, "_bnSpostaOrdine")
                Ricevi(a, cod, n)
            End Using
        End Using
        Assert.Empty(Banco.Messaggi.Where(Function(m) Not m.EndsWith("?")))
        Assert.Equal(6.0, CDbl(Banco.Tabella("SELECT GIACENZA FROM ARTICOLI WHERE DENOMINAZIONE = @p0", "ARTICOLO " & n).Rows(0)(0)))
    End Sub

    ''' <summary>A110's printout of an order (H02) for a supplier saved by A040: the supplier's address lines.</summary>
    <Fact>
    Public Sub FornitoreDiA040_OrdineStampatoConIlSuoIndirizzo()
        Dim n As Long = Now.Ticks Mod 1000000000000L
        Dim documento As String
        Using w = Sala.Principale()
            Sala.Ferma()
            Dim fornitore = FornitoreDaA040(w, n)
            Using a = Sala.Apri(Of A110_Ordini)(w, "_pbp_X04 _pbp_S02")
                Compila(a, n, fornitore:=fornitore)
                Premi(Campo(Of LIBOrdini.OrdiniCompilazione)(a, "_ordiniCompilazioneControl"), "_bnStampaReport")
                Dim viewer = Campo(Of ReportViewer)(a, "_frmViewer")
                Dim pdf = viewer.GetDiskFileName() & ".pdf"
                viewer.Close()
                documento = Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(pdf))
                File.Delete(pdf)
            End Using
        End Using
        Assert.Empty(Banco.Messaggi)
        Assert.Contains("DestinatarioR2 = VIA PO 1", documento)
        Assert.Contains("DestinatarioR3 = 06100 COMUNE " & n & " \(PG\)", documento)
    End Sub

    ''' <summary>
    ''' EasyControl (A122) from A110's receiving tab (H02) on a sent order: B read short (1 of 4), the
    ''' order received in A110 opened again is to be settled.
    ''' </summary>
    <Fact>
    Public Sub ControlloSemplificato_RigaCortaDaSaldare()
        Dim n As Long = Now.Ticks Mod 1000000000000L, cod As String
        Using w = Sala.Principale()
            Sala.Ferma()
            Dim a = Sala.Apri(Of A110_Ordini)(w, "_pbp_X04 _pbp_S02")
            cod = Compila(a, n)
            Banco.Clic(a, "_bnSpostaOrdine")
            Campo(Of RadioButton)(a, "_rbRicezione").Checked = True
            ScegliOrdine(Campo(Of LIBOrdini.OrdiniRicezione)(a, "_ordiniRicezioneControl"), "ORDINI_SPEDITI", cod)
            Banco.Dialoghi.Enqueue(Sub(f) f.BeginInvoke(Sub()
                                                            Dim g = Campo(Of DataGridView)(f, "_dgv_lista")
                                                            g.CurrentCell = g(5, g.Rows.Cast(Of DataGridViewRow).First(Function(x) CStr(x.Cells(0).Value).Trim = "1AGB" & n).Index)
                                                            g.BeginEdit(True)
                                                            g.EditingControl.Text = "1"
                                                            g.EndEdit()
                                                            Campo(Of Button)(f, "_bn_esci").PerformClick()
                                                        End Sub))
            Premi(Campo(Of LIBOrdini.OrdiniRicezione)(a, "_ordiniRicezioneControl"), "_bn_controllo_semplificato")
            ' A110 closes with A122
            a = Sala.Apri(Of A110_Ordini)(w, "_pbp_X04 _pbp_S02")
            Ricevi(a, cod, n)
            a.Close()
        End Using
        Assert.Empty(Banco.Messaggi.Where(Function(m) Not m.EndsWith("?")))
        Assert.Equal(2, CInt(Banco.Tabella("SELECT STATO FROM ORDINI WHERE CODICE = @p0", cod).Rows(0)(0)))
    End Sub
End Class
