Imports System.Reflection
Imports System.Windows.Forms
Imports ElriTor
Imports Retail
Imports Xunit

''' <summary>
''' The article screens of the panel ARTICOLI (A026-A039), with the set-up, the message catcher and
''' the search steps of the master-data tests.
''' </summary>
Partial Public Class AnagraficheDiBaseTests

    ''' <summary>Presses Enter in a text box, as the scanner or the user does.</summary>
    Private Shared Sub Invio(ByVal f As Form, ByVal casella As String)
        f.GetType().GetMethod(casella & "_KeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f,
            New Object() {Campo(f, casella), New KeyPressEventArgs(ChrW(13))})
        Application.DoEvents()
    End Sub

    ''' <summary>The fields of a new article, as the user types them (brand, category and supplier as the searches write them).</summary>
    Private Shared Sub ScriviArticolo(ByVal f As Form, ByVal nome As String, ByVal marca As String, ByVal categoria As String, ByVal fornitore As String)
                Scrivi(f, "_txtDenominazione", nome) : Scrivi(f, "_txtCodiceABarre", "B" & nome)
                Scrivi(f, "_txtMarca", marca) : Scrivi(f, "_txtCategoria", categoria) : Scrivi(f, "_txtFornitore", fornitore)
                Scrivi(f, "_txtPrezzoAcquisto", "1") : Scrivi(f, "_txtPrezzoVendita", "2") : Scrivi(f, "_txtPeso", "0")
                Scrivi(f, "_cmbUdmAcquisto", "PEZZI") : Scrivi(f, "_cmbUdmVendita", "PEZZI") : Scrivi(f, "_cmbUdmRiordino", "PEZZI")
    End Sub

    ''' <summary>
    ''' Articles (B01): an article without a brand is refused with its message; two articles are
    ''' saved; the first, found through the search by its name and loaded by its barcode, gets its
    ''' discard parameters (A029) and a new price; the second, found the same way, gets its stock
    ''' (A038, stored with its history row) and is deleted.
    ''' </summary>
    <Fact>
    Public Sub Articoli_InserisciModificaElimina()
        Dim marca = Unico("M"), categoria = Unico("C"), fornitore = Unico("F"), nomi = {Unico("ART"), Unico("ART")}
        Valore("INSERT INTO MARCHE (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", marca)
        Valore("INSERT INTO CATEGORIE (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", categoria)
        Valore("INSERT INTO FORNITORI (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", fornitore)
        RegistriTests.DallaPiastrella(Of A030_ArticoliAnagrafica)("_pbp_X01 _pbp_S02 _pbp_S01", Sub(f)
            Scrivi(f, "_txtDenominazione", nomi(0)) : Clic(f, "_bnInserisci")
            Assert.Equal({Libreria_Impostazioni._DG("00050505")}, _messaggi)
            For Each nome In nomi
                ScriviArticolo(f, nome, marca, categoria, fornitore)
                Clic(f, "_bnInserisci")
            Next
            _suRicerca = Sub(ricerca) CercaEScegli(ricerca, nomi(0))
            Clic(f, "_bnRicerca") : Invio(f, "_txtCodiceABarre")
            _suRicerca = Sub(scarto)
                             CType(Campo(scarto, "_chkImpDefault"), CheckBox).Checked = False
                             CType(Campo(scarto, "_nudLivelloGiacenza"), NumericUpDown).Value = 3 : CType(Campo(scarto, "_nudNumeroConfezioni"), NumericUpDown).Value = 2
                             Clic(scarto, "_bnConferma")
                         End Sub
            Clic(f, "_bnScartaConfezioni")
            Scrivi(f, "_txtPrezzoVendita", "4") : Clic(f, "_bnInserisci")
            _suRicerca = Sub(ricerca) CercaEScegli(ricerca, nomi(1))
            Clic(f, "_bnRicerca") : Invio(f, "_txtCodiceABarre")
            _suRicerca = Sub(giacenze)
                             Scrivi(giacenze, "_txtQtaSingolo", "5") : Clic(giacenze, "_bnImposta")
                         End Sub
            Clic(f, "_bnQta")
            Clic(f, "_bnElimina")
        End Sub)
        ' the empty brand, then the questions of the change, of the stock and of the delete, answered yes
        Assert.Equal(4, _messaggi.Count)
        Assert.Equal({Libreria_Impostazioni.MSGQUERYONALTERQUANTITA, Libreria_Impostazioni.CANCEL_CONFIRM_REQUEST}, _messaggi.Skip(2))
        Assert.Equal(nomi(0) & " 4 " & marca & " 3 2", CStr(Valore("SELECT GROUP_CONCAT(CONCAT(DENOMINAZIONE, ' ', PREZZOVENDITA, ' ', CODMARCA, ' ', LIVELLOGIACENZA, ' ', NCONFDASCARTARE)) FROM ARTICOLI WHERE DENOMINAZIONE IN (@p0, @p1) AND NOT ELIMINATO", nomi(0), nomi(1))))
        Assert.Equal("5 5", CStr(Valore("SELECT CONCAT(a.GIACENZA, ' ', s.GIACENZADOPO) FROM ARTICOLI a JOIN REV_GIACENZE_PRODOTTI_STORICO s ON s.CODPRODOTTO = a.CODICE WHERE a.DENOMINAZIONE = @p0", nomi(1))))
    End Sub

    ''' <summary>
    ''' Copy from an article (A030's "copia da"): the article found through the search hands its
    ''' brand, category, supplier and prices to the article being written.
    ''' </summary>
    <Fact>
    Public Sub Articoli_CopiaDaUnArticoloTrovato()
        Dim nome = Unico("ART"), marca = Unico("M"), categoria = Unico("C")
        Valore("INSERT INTO MARCHE (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", marca)
        Valore("INSERT INTO CATEGORIE (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", categoria)
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODMARCA, CODCATEGORIA, PREZZOVENDITA) VALUES (@p0, @p0, @p1, @p2, 6)", nome, marca, categoria)
        RegistriTests.DallaPiastrella(Of A030_ArticoliAnagrafica)("_pbp_X01 _pbp_S02 _pbp_S01", Sub(f)
            _suRicerca = Sub(ricerca) CercaEScegli(ricerca, nome)
            Clic(f, "_bnCopiaDa")
            Assert.Equal(marca & " " & categoria & " 6", String.Join(" ", {"_txtMarca", "_txtCategoria", "_txtPrezzoVendita"}.Select(Function(c) CType(Campo(f, c), TextBox).Text)))
            Assert.Empty(_messaggi)
        End Sub)
    End Sub

    ''' <summary>
    ''' Multi-suppliers (B02): for an article found through the search, two suppliers chosen from the
    ''' list get their codes and prices (a price that is no number is refused with its message); the
    ''' first supplier's price is changed and the second supplier is removed.
    ''' </summary>
    <Fact>
    Public Sub Multifornitori_InserisciModificaElimina()
        Dim articolo = "1A" & Unico("ART"), f1 = Unico("F"), f2 = Unico("F"), x1 = Unico("X"), x2 = Unico("X")
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", articolo)
        Valore("INSERT INTO FORNITORI (CODICE, DENOMINAZIONE, NOMEBREVE) VALUES (@p0, @p0, @p0), (@p1, @p1, @p1)", f1, f2)
        RegistriTests.DallaPiastrella(Of A031_Multifornitori)("_pbp_X01 _pbp_S02 _pbp_S02", Sub(f)
            ' after each save the form is cleared: the article is searched again and the supplier chosen
            Dim scegli = Sub(fornitore As String)
                             _suRicerca = Sub(ricerca) CercaEScegli(ricerca, articolo)
                             Clic(f, "_bnSelectArticolo")
                             Dim lista = CType(Campo(f, "_cmbFornitori"), ComboBox)
                             f.GetType().GetMethod("_cmbFornitori_DropDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, New Object() {lista, EventArgs.Empty})
                             lista.SelectedItem = fornitore : Application.DoEvents()
                         End Sub
            For Each passo In {f1 & " " & x1 & " x", f1 & " " & x1 & " 2", f2 & " " & x2 & " 3", f1 & " " & x1 & " 4"}
                Dim p = passo.Split(" "c)
                If CType(Campo(f, "_txtCodArticolo"), TextBox).Text = "" Then scegli(p(0))
                Scrivi(f, "_txtCodArtFornitore", p(1)) : Scrivi(f, "_txtPrezzo", p(2))
                Clic(f, "_bnInserisce")
            Next
            scegli(f2)
            Assert.Equal(x2, CType(Campo(f, "_txtCodArtFornitore"), TextBox).Text)
            Clic(f, "_bnElimina")
        End Sub)
        Assert.Equal({Libreria_Impostazioni._DG("00080511"), Libreria_Impostazioni.CANCEL_CONFIRM_REQUEST}, _messaggi)
        Assert.Equal(f1 & " " & x1 & " 4", CStr(Valore("SELECT GROUP_CONCAT(CONCAT(CODFORNITORE, ' ', CODARTFORNITORE, ' ', PREZZO)) FROM ARTICOLI_FORNITORI WHERE CODARTICOLO = @p0", articolo)))
    End Sub

    ''' <summary>
    ''' Packs of a new article (A030's pack button opens A027 for a temporary pack): a pack of 0 units
    ''' is refused with its message; two packs are added and saved with the article.
    ''' </summary>
    <Fact>
    Public Sub Confezioni_DiUnArticoloNuovo_QuantitaZeroRifiutata()
        Dim nome = Unico("ART"), marca = Unico("M"), categoria = Unico("C"), fornitore = Unico("F")
        Valore("INSERT INTO MARCHE (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", marca)
        Valore("INSERT INTO CATEGORIE (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", categoria)
        Valore("INSERT INTO FORNITORI (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", fornitore)
        RegistriTests.DallaPiastrella(Of A030_ArticoliAnagrafica)("_pbp_X01 _pbp_S02 _pbp_S01", Sub(f)
            ScriviArticolo(f, nome, marca, categoria, fornitore)
            For Each pezzi In {"0", "6", "12"}
                _suRicerca = Sub(confezione)
                                 Scrivi(confezione, "_txtConfezione", nome) : Scrivi(confezione, "_txtCodConfFornitore", Unico("CF"))
                                 Scrivi(confezione, "_txtQtaInConfezione", pezzi) : Scrivi(confezione, "_txtGiacenza", "1") : Scrivi(confezione, "_txtCodiceABarre", Unico("B"))
                                 Scrivi(confezione, "_txtPrezzoAcquisto", "5") : Scrivi(confezione, "_txtPrezzoVendita", "9")
                                 Clic(confezione, "_bnInserisce")
                                 If confezione.Visible Then confezione.Close()
                             End Sub
                Clic(f, "_bnConfezione")
            Next
            Clic(f, "_bnInserisci")
        End Sub)
        Assert.Equal("La quantità in Confezione non può essere 0 !", _messaggi(0))
        Assert.Equal("CONF. " & nome & " DA 12 12;CONF. " & nome & " DA 6 6", CStr(Valore("SELECT GROUP_CONCAT(CONCAT(c.DENOMINAZIONE, ' ', c.QUANTITA) ORDER BY c.DENOMINAZIONE SEPARATOR ';') FROM CONFEZIONI c JOIN ARTICOLI a ON a.CODICE = c.CODARTICOLO WHERE a.DENOMINAZIONE = @p0", nome)))
    End Sub

    ''' <summary>
    ''' A pack of 6 of a new article sold at 2 (A027 from A030's pack button): a sale markup rate of 10
    ''' typed, then a sale discount of 2 instead; the discount stays and the sale price is 12 - 2.
    ''' </summary>
    <Fact>
    Public Sub Confezioni_ScontoVenditaDopoAliquotaMaggiorazione_PrezzoScontato()
        Dim nome = Unico("ART"), marca = Unico("M"), categoria = Unico("C"), fornitore = Unico("F"), visti As String = Nothing
        Valore("INSERT INTO MARCHE (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", marca)
        Valore("INSERT INTO CATEGORIE (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", categoria)
        Valore("INSERT INTO FORNITORI (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", fornitore)
        RegistriTests.DallaPiastrella(Of A030_ArticoliAnagrafica)("_pbp_X01 _pbp_S02 _pbp_S01", Sub(f)
            ScriviArticolo(f, nome, marca, categoria, fornitore)
            _suRicerca = Sub(confezione)
                             Scrivi(confezione, "_txtConfezione", nome) : Scrivi(confezione, "_txtGiacenza", "1") : Scrivi(confezione, "_txtQtaInConfezione", "6")
                             Scrivi(confezione, "_txtAliqMaggVendita", "10") : Scrivi(confezione, "_txtScontoVendita", "2")
                             visti = CType(Campo(confezione, "_txtScontoVendita"), TextBox).Text & " " & CType(Campo(confezione, "_txtPrezzoVendita"), TextBox).Text
                             confezione.Close()
                         End Sub
            Clic(f, "_bnConfezione")
        End Sub)
        Assert.Equal("2 10", visti)
    End Sub

    ''' <summary>
    ''' Labels (A030's label button opens A035 for the article loaded by its barcode): the article's
    ''' name and barcode are shown and two labels go to the system printer of the label formats.
    ''' </summary>
    <Fact>
    Public Sub Etichette_DellArticoloAllaStampanteDiSistema()
        Dim nome = Unico("ART"), barcode = "80" & CStr(DateTime.Now.Ticks Mod 10000000000L).PadLeft(10, "0"c)
        Dim stampante = IO.Path.Combine(If(Environment.GetEnvironmentVariable("WINSTUB_SPOOL"), "/tmp/winspool"), "ETICHETTE")
        Dim prima = IO.Directory.GetFiles(stampante, "*.ps")
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODEBARCODE) VALUES (@p0, @p0, @p1)", nome, barcode)
        Dim mostrati As String = Nothing
        Try
            RegistriTests.DallaPiastrella(Of A030_ArticoliAnagrafica)("_pbp_X01 _pbp_S02 _pbp_S01", Sub(f)
                Scrivi(f, "_txtCodiceABarre", barcode) : Invio(f, "_txtCodiceABarre")
                _suRicerca = Sub(etichette)
                                 mostrati = CType(Campo(etichette, "_txtDescrizione"), TextBox).Text & " " & CType(Campo(etichette, "_txtBarcode"), TextBox).Text
                                 Scrivi(etichette, "_txtNumEtichette", "2")
                                 Clic(etichette, "_bnStampa")
                                 etichette.Close()
                             End Sub
                Clic(f, "_bnStampaBarcode")
                Assert.Empty(_messaggi)
            End Sub)
            Assert.Equal(nome & " " & barcode, mostrati)
            Assert.Single(IO.Directory.GetFiles(stampante, "*.ps").Except(prima))
        Finally
            Array.ForEach(IO.Directory.GetFiles(stampante, "*.ps").Except(prima).ToArray(), AddressOf IO.File.Delete)
        End Try
    End Sub

    ''' <summary>
    ''' Labels without their printer (A030's label button, the spool holding no printer): A035 says the
    ''' printer is missing and the article screen goes on.
    ''' </summary>
    <Fact>
    Public Sub Etichette_SenzaStampanteLoDiceEProsegue()
        Dim nome = Unico("ART"), barcode = "85" & CStr(DateTime.Now.Ticks Mod 10000000000L).PadLeft(10, "0"c)
        Dim spool = Environment.GetEnvironmentVariable("WINSTUB_SPOOL"), vuoto = IO.Path.Combine(IO.Path.GetTempPath(), Unico("spool"))
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODEBARCODE) VALUES (@p0, @p0, @p1)", nome, barcode)
        IO.Directory.CreateDirectory(vuoto)
        Environment.SetEnvironmentVariable("WINSTUB_SPOOL", vuoto)
        Try
            Using scade = Scadenza(20)
                RegistriTests.DallaPiastrella(Of A030_ArticoliAnagrafica)("_pbp_X01 _pbp_S02 _pbp_S01", Sub(f)
                    Scrivi(f, "_txtCodiceABarre", barcode) : Invio(f, "_txtCodiceABarre")
                    Clic(f, "_bnStampaBarcode")
                    Assert.Equal({"Stampante ETICHETTE non trovata, controllare file XML"}, _messaggi)
                End Sub)
            End Using
        Finally
            Environment.SetEnvironmentVariable("WINSTUB_SPOOL", spool)
            IO.Directory.Delete(vuoto)
        End Try
    End Sub

    ''' <summary>
    ''' Supplier codes of an article (A030's button opens A039 for the article loaded by its
    ''' barcode): both suppliers' codes are listed; a row clicked with the right button opens it in the
    ''' multi-suppliers A031, where its price is changed; the row clicked writes its code, supplier
    ''' and price into the article.
    ''' </summary>
    <Fact>
    Public Sub ArticoliFornitori_IlCodiceSceltoTornaAllArticolo()
        Dim codice = Unico("ART"), f1 = Unico("FA"), f2 = Unico("FB"), barcode = "83" & CStr(DateTime.Now.Ticks Mod 10000000000L).PadLeft(10, "0"c)
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODEBARCODE) VALUES (@p0, @p0, @p1)", codice, barcode)
        Valore("INSERT INTO FORNITORI (CODICE, DENOMINAZIONE, NOMEBREVE) VALUES (@p0, @p0, @p0), (@p1, @p1, @p1)", f1, f2)
        Valore("INSERT INTO ARTICOLI_FORNITORI (CODARTICOLO, CODFORNITORE, CODARTFORNITORE, PREZZO) VALUES (@p0, @p1, 'X1', 2), (@p0, @p2, 'X2', 3)", codice, f1, f2)
        Dim righe = 0
        RegistriTests.DallaPiastrella(Of A030_ArticoliAnagrafica)("_pbp_X01 _pbp_S02 _pbp_S01", Sub(f)
            Scrivi(f, "_txtCodiceABarre", barcode) : Invio(f, "_txtCodiceABarre")
            _suRicerca = Sub(fornitori)
                             righe = CType(CType(Campo(fornitori, "_gridDati"), DataGrid).DataSource, DataTable).Rows.Count
                             _suRicerca = Sub(multi)
                                              Dim lista = CType(Campo(multi, "_cmbFornitori"), ComboBox)
                                              multi.GetType().GetMethod("_cmbFornitori_DropDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(multi, {lista, EventArgs.Empty})
                                              lista.SelectedItem = f1 : Application.DoEvents()
                                              Scrivi(multi, "_txtPrezzo", "5") : Clic(multi, "_bnInserisce")
                                              multi.Close()
                                          End Sub
                             ClicCella(fornitori, "_gridDati", 0, 0, MouseButtons.Right)
                             ClicCella(fornitori, "_gridDati", 1, 0)
                             If fornitori.Visible Then fornitori.Close()
                         End Sub
            Clic(f, "_bnArtFornitore")
            Assert.Equal("X2 " & f2 & " 3", String.Join(" ", {"_txtCodFornitore", "_txtFornitore", "_txtPrezzoAcquisto"}.Select(Function(c) CType(Campo(f, c), TextBox).Text)))
            Assert.Empty(_messaggi)
        End Sub)
        Assert.Equal(2, righe)
        Assert.Equal("X1 5", CStr(Valore("SELECT CONCAT(CODARTFORNITORE, ' ', PREZZO) FROM ARTICOLI_FORNITORI WHERE CODARTICOLO = @p0 AND CODFORNITORE = @p1", codice, f1)))
    End Sub

    ''' <summary>
    ''' Supplier codes of an article that has none (A039 from A030's button): the screen opens with its
    ''' empty grid and no message, and a click of the mouse on the grid does nothing.
    ''' </summary>
    <Fact>
    Public Sub ArticoliFornitori_SenzaCodiciSiApreVuota()
        Dim codice = Unico("ART"), barcode = "84" & CStr(DateTime.Now.Ticks Mod 10000000000L).PadLeft(10, "0"c)
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODEBARCODE) VALUES (@p0, @p0, @p1)", codice, barcode)
        Dim righe = -1
        RegistriTests.DallaPiastrella(Of A030_ArticoliAnagrafica)("_pbp_X01 _pbp_S02 _pbp_S01", Sub(f)
            Scrivi(f, "_txtCodiceABarre", barcode) : Invio(f, "_txtCodiceABarre")
            _suRicerca = Sub(fornitori)
                             Dim griglia = CType(Campo(fornitori, "_gridDati"), DataGrid)
                             RegistriTests.ClicDelMouse(griglia, griglia.Width \ 2, griglia.Height \ 2)
                             righe = CType(griglia.DataSource, DataTable).Rows.Count
                             fornitori.Close()
                         End Sub
            Clic(f, "_bnArtFornitore")
            Assert.Empty(_messaggi)
        End Sub)
        Assert.Equal(0, righe)
    End Sub

    ''' <summary>After the seconds given, the modal windows still open are closed: a step that fails in a dialog ends the test instead of hanging it.</summary>
    Private Shared Function Scadenza(ByVal secondi As Integer) As Timer
        Dim timer As New Timer With {.Interval = secondi * 1000}
        AddHandler timer.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                       f.Close()
                                   Next
                               End Sub
        timer.Start()
        Return timer
    End Function

    ''' <summary>A click (left unless told) in the middle of a grid's cell, through the form's own handler.</summary>
    Private Shared Sub ClicCella(ByVal f As Form, ByVal griglia As String, ByVal riga As Integer, ByVal colonna As Integer, Optional ByVal tasto As MouseButtons = MouseButtons.Left)
        Dim g = CType(Campo(f, griglia), DataGrid)
        Dim cella As Drawing.Rectangle = g.GetCellBounds(riga, colonna)
        f.GetType().GetMethod(griglia & "_MouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f,
            New Object() {g, New MouseEventArgs(tasto, 1, cella.X + cella.Width \ 2, cella.Y + cella.Height \ 2, 0)})
    End Sub

    ''' <summary>
    ''' Supplier codes of a pack (A026, from the pack A027 that the article screen opens from its
    ''' pack list): the pack's own supplier and the one of its multi-supplier codes are listed; the
    ''' row clicked writes its code, supplier and price into the pack. The article's stock (A038)
    ''' lists the pack, whose row opens A028: the number of packs set is stored.
    ''' </summary>
    <Fact>
    Public Sub ConfezioniFornitori_IlCodiceSceltoTornaAllaConfezione()
        Dim articolo = "1A" & Unico("A"), confezione = Unico("CF"), f1 = Unico("FA"), f2 = Unico("FB"), barcode = "81" & CStr(DateTime.Now.Ticks Mod 10000000000L).PadLeft(10, "0"c)
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODEBARCODE, INCONFEZIONE) VALUES (@p0, @p0, @p1, 1)", articolo, barcode)
        Valore("INSERT INTO FORNITORI (CODICE, DENOMINAZIONE, NOMEBREVE) VALUES (@p0, @p0, @p0), (@p1, @p1, @p1)", f1, f2)
        Valore("INSERT INTO CONFEZIONI (CODICE, CODARTICOLO, DENOMINAZIONE, CONFEZIONI, QUANTITA, CODFORNITORE, CODARTFORNITORE, PREZZO) VALUES (@p0, @p1, @p0, 1, 6, @p2, 'X1', 2)", confezione, articolo, f1)
        Valore("INSERT INTO ARTICOLI_FORNITORI (CODARTICOLO, CODFORNITORE, CODARTFORNITORE, PREZZO) VALUES (@p0, @p1, 'X2', 3)", confezione, f2)
        Dim righe = 0, scelto As String = Nothing
        RegistriTests.DallaPiastrella(Of A030_ArticoliAnagrafica)("_pbp_X01 _pbp_S02 _pbp_S01", Sub(f)
            Scrivi(f, "_txtCodiceABarre", barcode) : Invio(f, "_txtCodiceABarre")
            Using fornitori = EdicolaTests.AllaFinestra(Of A026_ConfezioniRicercaConfezioniFornitori)(
                    Sub(r)
                        righe = CType(CType(Campo(r, "_gridDati"), DataGrid).DataSource, DataTable).Rows.Count
                        ClicCella(r, "_gridDati", 1, 0)
                        r.Close()
                    End Sub)
                _suRicerca = Sub(pack)
                                 Clic(pack, "_bnArtFornitore")
                                 scelto = String.Join(" ", {"_txtCodConfFornitore", "_txtFornitore", "_txtPrezzoAcquisto"}.Select(Function(c) CType(Campo(pack, c), TextBox).Text))
                                 pack.Close()
                             End Sub
                CType(Campo(f, "_lstConfezione"), ListBox).SelectedIndex = 0
                f.GetType().GetMethod("_lstConfezione_DoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {Nothing, EventArgs.Empty})
            End Using
            _suRicerca = Sub(giacenze)
                             ' the quantity's steps set after the tab's DoEvents, which could hand them to this window
                             CType(Campo(giacenze, "_tabQuantita"), TabControl).SelectedTab = CType(Campo(giacenze, "_pagConfezioni"), TabPage) : Application.DoEvents()
                             _suRicerca = Sub(quantita)
                                              Scrivi(quantita, "_txtQtaConfezione", "4") : Clic(quantita, "_bnAggiorna")
                                          End Sub
                             ClicCella(giacenze, "_gridConfezioni", 0, 1)
                             giacenze.Close()
                         End Sub
            Clic(f, "_bnQta")
        End Sub)
        Assert.Equal(2, righe)
        Assert.Equal("X2 " & f2 & " 3", scelto)
        Assert.Equal(4, CInt(Valore("SELECT CONFEZIONI FROM CONFEZIONI WHERE CODICE = @p0", confezione)))
        ' the question of the new quantity, then the one of closing the article still loaded
        Assert.Equal({Libreria_Impostazioni.MSGQUERYONALTERQUANTITA, Libreria_Impostazioni.WARNINGCANCELOPERATIONONCLOSING}, _messaggi)
    End Sub

    ''' <summary>
    ''' Stock of an article with saved packs (A030's quantity button opens A038): the pieces in its
    ''' packs (3 of 6) are shown and added to the single pieces in the total.
    ''' </summary>
    <Fact>
    Public Sub Giacenze_ContaIPezziDelleConfezioniSalvate()
        Dim articolo = "1A" & Unico("A"), barcode = "82" & CStr(DateTime.Now.Ticks Mod 10000000000L).PadLeft(10, "0"c)
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODEBARCODE, INCONFEZIONE, GIACENZA) VALUES (@p0, @p0, @p1, 1, 8)", articolo, barcode)
        Valore("INSERT INTO CONFEZIONI (CODICE, CODARTICOLO, DENOMINAZIONE, QUANTITA, CONFEZIONI) VALUES (@p0, @p2, @p0, 6, 3), (@p1, @p2, @p1, 12, 0)", Unico("CF"), Unico("CF"), articolo)
        Dim letto As String = Nothing
        RegistriTests.DallaPiastrella(Of A030_ArticoliAnagrafica)("_pbp_X01 _pbp_S02 _pbp_S01", Sub(f)
            Scrivi(f, "_txtCodiceABarre", barcode) : Invio(f, "_txtCodiceABarre")
            _suRicerca = Sub(giacenze)
                             letto = String.Join(" ", {"_txtQtaSingolo", "_txtQtaInConfezioni", "_txtQtaTotaleArticoli"}.Select(Function(c) CType(Campo(giacenze, c), TextBox).Text))
                             giacenze.Close()
                         End Sub
            Clic(f, "_bnQta")
        End Sub)
        Assert.Equal("8 18 26", letto)
    End Sub

    ''' <summary>
    ''' Brands (A034): two brands are added, each with its own code, and one, loaded through the search, is renamed; with no
    ''' brand loaded the delete is refused with its message; of two brands loaded through the
    ''' search, the one an article still has is kept with its message, the other is deleted.
    ''' </summary>
    <Fact>
    Public Sub Marche_InserisciModificaElimina()
        Dim libera = Unico("MARCA"), usata = Unico("MARCA")
        RegistriTests.DallaPiastrella(Of A034_Marche)("_pbp_X01 _pbp_S02 _pbp_S05", Sub(f)
            For Each marca In {libera, usata & "X"}
                Scrivi(f, "_txtDenominazione", marca) : Clic(f, "_bnInserisce")
            Next
            ' each new brand's own code: key + company + the next progressive
            Assert.StartsWith(AppParameters.Radice.ToUpper() & AppParameters.Azienda.ToUpper(), CStr(Valore("SELECT CODICE FROM MARCHE WHERE DENOMINAZIONE = @p0", libera)))
            _suRicerca = Sub(ricerca) CercaEScegli(ricerca, usata & "X")
            Clic(f, "_bnRicerca")
            Scrivi(f, "_txtDenominazione", usata) : Clic(f, "_bnInserisce")
            Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODMARCA) VALUES (@p0, @p0, (SELECT CODICE FROM MARCHE WHERE DENOMINAZIONE = @p1))", Unico("A"), usata)
            Clic(f, "_bnElimina")
            For Each marca In {usata, libera}
                _suRicerca = Sub(ricerca) CercaEScegli(ricerca, marca)
                Clic(f, "_bnRicerca") : Clic(f, "_bnElimina")
            Next
            Assert.Equal("", CType(Campo(f, "_txtDenominazione"), TextBox).Text)
        End Sub)
        Assert.Equal({Libreria_Impostazioni._DG("00420501") & vbCrLf & Libreria_Impostazioni._DG("00420502"), Libreria_Impostazioni._DG("00420519")}, _messaggi)
        Assert.Equal("0 1 2", CStr(Valore("SELECT CONCAT(SUM(DENOMINAZIONE = @p0 AND ELIMINATO), ' ', SUM(DENOMINAZIONE = @p1 AND ELIMINATO), ' ', COUNT(*)) FROM MARCHE WHERE DENOMINAZIONE IN (@p0, @p1, CONCAT(@p0, 'X'))", usata, libera)))
    End Sub

    ''' <summary>
    ''' Stock of a product (A037, from the row of the stock status A020): the stock typed on the
    ''' keypad and confirmed is stored with its history row and shown back in the status row. Its
    ''' reorder parameters (A036, saved on confirm): "always reorder" with the quantity typed on
    ''' the keypad is stored for the article.
    ''' </summary>
    <Fact>
    Public Sub GiacenzeProdotto_DallaSituazioneArticoli()
        Dim categoria = Unico("CAT"), articolo = "1A" & Unico("A")
        Valore("INSERT INTO CATEGORIE (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", categoria)
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODCATEGORIA, GIACENZA) VALUES (@p0, @p0, @p1, 5)", articolo, categoria)
        Dim mostrato As String = Nothing, riga As String = Nothing, attese As New List(Of Timer)
        Dim tastierino = Sub(tasto As String) attese.Add(EdicolaTests.AllaFinestra(Of TastierinoNumericoNEW)(Sub(t)
                                                                                                               Clic(t, tasto) : Clic(t, "_btnInvio")
                                                                                                           End Sub))
        Using scade = Scadenza(60),
              riordino = EdicolaTests.AllaFinestra(Of A036_ParametriOrdineArticolo)(
                  Sub(p)
                      CType(Campo(p, "_rdbRiordinaSempre"), RadioButton).Checked = True
                      tastierino("_btn5")
                      p.GetType().GetMethod("_lblValoreRiordinaSempre_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(p, New Object() {Nothing, EventArgs.Empty})
                      Clic(p, "_btnConferma")
                  End Sub),
              giacenze = EdicolaTests.AllaFinestra(Of A037_GiacenzeProdotto)(
                  Sub(g)
                      tastierino("_btn8")
                      g.GetType().GetMethod("_lblGiacenzaProdotto_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(g, {Nothing, EventArgs.Empty})
                      mostrato = CType(Campo(g, "_lblGiacenzaProdotto"), Label).Text
                      Clic(g, "_btnParametriRiordinoArticolo")
                      Clic(g, "_bnConferma")
                  End Sub)
            RegistriTests.DallaPiastrella(Of A020_SituazioneArticoli)("_pbp_X01 _pbp_S01", Sub(f)
                RegistriTests.Scegli(f, "_cmbCategorie", categoria)
                Dim g = CType(Campo(f, "_gridSituazioneArticoli"), DataGrid), cella = g.GetCellBounds(0, 0)
                GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(g, {New MouseEventArgs(MouseButtons.Left, 1, cella.X + 2, cella.Y + 2, 0)})
                Dim r = CType(g.DataSource, DataTable).Rows(0)
                riga = CStr(r("CODARTICOLO")) & " " & CStr(r("QUANTITATOTALESINGOLO"))
            End Sub)
        End Using
        attese.ForEach(Sub(t) t.Dispose())
        Assert.Equal({Libreria_Impostazioni.MESSAGE_UPDATE_SUCCESSFULL_SITARTSINGOLOFORM}, _messaggi)
        Assert.Equal(8.0, CDbl(mostrato))
        Assert.Equal(articolo & " 8", riga)
        Assert.Equal("8 8", CStr(Valore("SELECT CONCAT(a.GIACENZA, ' ', s.GIACENZADOPO) FROM ARTICOLI a JOIN REV_GIACENZE_PRODOTTI_STORICO s ON s.CODPRODOTTO = a.CODICE WHERE a.CODICE = @p0", articolo)))
        Assert.Equal("2 5", CStr(Valore("SELECT CONCAT(TIPOCALCOLO, ' ', QTAFISSA) FROM PARAMETRI_ORDINE_ARTICOLO WHERE CODARTICOLO = @p0", articolo)))
    End Sub

    ''' <summary>
    ''' Stock status (A020): an article is found by its barcode (Enter), by its name and by its
    ''' supplier code (a prefix typed, then the suggestion clicked); each opens its stock A037.
    ''' </summary>
    <Fact>
    Public Sub SituazioneArticoli_RicercaPerBarcodeNomeECodiceFornitore()
        Dim articolo = "1A" & Unico("A"), fornitore = Unico("F"), barcode = "82" & CStr(DateTime.Now.Ticks Mod 10000000000L).PadLeft(10, "0"c)
        Valore("INSERT INTO FORNITORI (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", fornitore)
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODEBARCODE, CODFORNITORE, CODARTFORNITORE) VALUES (@p0, @p0, @p1, @p2, @p0)", articolo, barcode, fornitore)
        Dim aperti As New List(Of String), attese As New List(Of Timer)
        Dim giacenze = Sub() attese.Add(EdicolaTests.AllaFinestra(Of A037_GiacenzeProdotto)(Sub(g)
                                                                                               aperti.Add(g.CodiceProdotto.Trim())
                                                                                               g.Close()
                                                                                           End Sub))
        Using scade = Scadenza(60)
            RegistriTests.DallaPiastrella(Of A020_SituazioneArticoli)("_pbp_X01 _pbp_S01", Sub(f)
                giacenze()
                Scrivi(f, "_txtCodiceABarre", barcode)
                GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Campo(f, "_txtCodiceABarre"), {New KeyEventArgs(Keys.Enter)})
                For Each c In {"DenominazioneArticolo", "CodArtFornitore"}
                    giacenze()
                    RegistriTests.Digita(f, "_txt" & c, articolo.Substring(0, 6))
                    Dim lista = CType(Campo(f, "_lst" & c), ListBox)
                    lista.SelectedIndex = lista.Items.IndexOf(articolo)
                    GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(lista, {EventArgs.Empty})
                Next
            End Sub)
        End Using
        attese.ForEach(Sub(t) t.Dispose())
        Assert.Equal({articolo, articolo, articolo}, aperti)
        Assert.Empty(_messaggi)
    End Sub

    ''' <summary>
    ''' Stock status (A020) with a category chosen: the barcode of an article of no category finds
    ''' no row of the grid, so the error is shown and no stock A037 opens on the row shown.
    ''' </summary>
    <Fact>
    Public Sub SituazioneArticoli_BarcodeFuoriDallaCategoria_Errore()
        Dim categoria = Unico("CAT"), articolo = "1A" & Unico("A"), altro = "1A" & Unico("A"), barcode = "83" & CStr(DateTime.Now.Ticks Mod 10000000000L).PadLeft(10, "0"c)
        Valore("INSERT INTO CATEGORIE (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", categoria)
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODCATEGORIA, GIACENZA) VALUES (@p0, @p0, @p1, 5)", articolo, categoria)
        Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODEBARCODE) VALUES (@p0, @p0, @p1)", altro, barcode)
        Dim aperti As New List(Of String)
        Using scade = Scadenza(60), giacenze = EdicolaTests.AllaFinestra(Of A037_GiacenzeProdotto)(Sub(g)
                                                                                                    aperti.Add(g.CodiceProdotto.Trim())
                                                                                                    g.Close()
                                                                                                End Sub)
            RegistriTests.DallaPiastrella(Of A020_SituazioneArticoli)("_pbp_X01 _pbp_S01", Sub(f)
                RegistriTests.Scegli(f, "_cmbCategorie", categoria)
                Scrivi(f, "_txtCodiceABarre", barcode)
                GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Campo(f, "_txtCodiceABarre"), {New KeyEventArgs(Keys.Enter)})
            End Sub)
        End Using
        Assert.Empty(aperti)
        Assert.Equal({Libreria_Impostazioni.ERROR_GENERAL}, _messaggi)
    End Sub

End Class
