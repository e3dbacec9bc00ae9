Imports System.Reflection
Imports System.Windows.Forms
Imports ElriTor
Imports Retail
Imports Xunit
Imports R = Retail.Tests.RegistriTests

''' <summary>
''' Newsstand screens (panel EDICOLA), opened by the main window's tiles (or the till) with the
''' newsstand module on, and the rest of the devices per workstation (G01), opened as RegistriTests
''' opens it; set up and answered as in RegistriTests, whose helpers these use.
''' </summary>
Public Class EdicolaTests
    Implements IDisposable

    Private ReadOnly _r As New RegistriTests()
    Private ReadOnly _moduli As FieldInfo = GetType(GUARDIAN).GetField("_Moduli", BindingFlags.Static Or BindingFlags.NonPublic)
    Private _principale As A010_Principale

    Public Sub Dispose() Implements IDisposable.Dispose
        If _principale IsNot Nothing Then _principale.Dispose()
        _moduli.SetValue(Nothing, 0L)
        _r.Dispose()
    End Sub

    ''' <summary>The main window, with the newsstand module (bit 4) on as a key would set it.</summary>
    Private Function Principale() As A010_Principale
        _moduli.SetValue(Nothing, 4L)
        _principale = New A010_Principale()
        _principale.Show()
        Application.DoEvents()
        Return _principale
    End Function

    ''' <summary>Once a modal window of the type shows, the user's steps in it (from its own message loop).</summary>
    Friend Shared Function AllaFinestra(Of T As Form)(ByVal passi As Action(Of T)) As Timer
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso x.Modal)
                                   If f Is Nothing Then Return
                                   timer.Stop()
                                   f.BeginInvoke(passi, f)
                               End Sub
        timer.Start()
        Return timer
    End Function

    Private Shared Function Nuovo() As String
        Return Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
    End Function

    ''' <summary>An issue of a newspaper: its article, its title and its barcode with the issue code.</summary>
    Private Shared Function Testata(ByVal n As String, ByVal barcode As String, ByVal uscita As String) As String
        R.Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", "AE" & n, "QUOTIDIANO " & n)
        R.Valore("INSERT INTO ANAARTICOLI_RALRETOR (CODINFORETE, CODARTICOLO) VALUES (@p0, @p1)", n, "AE" & n)
        R.Valore("INSERT INTO TESTATE (CODICEINFORETE, TITOLO) VALUES (@p0, @p1)", n, "QUOTIDIANO " & n)
        R.Valore("INSERT INTO BARCODESTESTATE (BARCODE, BARCODEUSCITA, CODINFORETE, DATAPUBBLICAZIONE, PREZZO) VALUES (@p0, @p1, @p2, '20260105', 1.5)",
                 barcode, uscita, n)
        Return "AE" & n
    End Function

    ''' <summary>Newsstand article edit (E01): an issue scanned (barcode and issue code) is loaded, changed and saved.</summary>
    <Fact>
    Public Sub AnagraficaEdicola_UscitaLettaEAggiornata()
        Dim n = Nuovo(), barcode = "977" & (Now.Ticks Mod 10000000000L).ToString("0000000000")
        Dim articolo = Testata(n, barcode, "07")
        R.DallaPiastrella(Of A050_AnagraficaEdicola)("_pbp_X01 _pbp_S07 _pbp_S01", Sub(f)
            Dim casella = CType(R.Campo(f, "_txtCodiceABarre"), TextBox)
            casella.Text = barcode & "07"
            GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(casella, {New KeyPressEventArgs(ChrW(Keys.Enter))})
            Assert.Equal("QUOTIDIANO " & n, CType(R.Campo(f, "_txtDenominazione"), TextBox).Text)
            R.Scrivi(f, "_txtSottotitolo", "EDIZIONE SERA", "_txtPrezzoVendita", "2")
            R.Clic(f, "_bnInserisci")
        End Sub)
        Assert.Empty(_r._messaggi)
        Assert.Equal("EDIZIONE SERA 2", CStr(R.Valore("SELECT CONCAT(t.SOTTOTITOLO, ' ', a.PREZZOVENDITA + 0) FROM TESTATE t, ARTICOLI a WHERE t.CODICEINFORETE = @p0 AND a.CODICE = @p1", n, articolo)))
        Assert.Equal(2D, CDec(R.Valore("SELECT PREZZO FROM BARCODESTESTATE WHERE BARCODE = @p0 AND BARCODEUSCITA = '07'", barcode)))
    End Sub

    ''' <summary>
    ''' Bundle validity (E02, Aggiorna on the chosen bundle opens A055): the stored weekdays are
    ''' loaded (Monday stays off), Sunday left out and an end date chosen; the bundle is saved from
    ''' today to that date.
    ''' </summary>
    <Fact>
    Public Sub EdicolaBundle_ValiditaFinoAlGiornoScelto()
        Dim codice = "BN" & Nuovo(), fine = Date.Today.AddDays(30)
        R.Valore("INSERT INTO BOUNDED (CODICE, DENOMINAZIONE, LUN) VALUES (@p0, @p0, 0)", codice)
        R.DallaPiastrella(Of A051_EdicolaBundle)("_pbp_X01 _pbp_S07 _pbp_S02", Sub(f)
            Using dati = AllaFinestra(Of A055_EdicolaBundleDati)(
                    Sub(d)
                        For Each etichetta In {"_lblDom", "_lblFinoAl"}
                            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(R.Campo(d, etichetta), {EventArgs.Empty})
                        Next
                        CType(R.Campo(d, "_dtpDataFine"), DateTimePicker).Value = fine
                        R.Clic(d, "_bnInserisce")
                    End Sub)
                Dim griglia = CType(R.Campo(f, "_gridBoundle"), DataGrid)
                Dim righe = CType(griglia.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("CODICE"))).ToList()
                griglia.CurrentCell = New DataGridCell(righe.IndexOf(codice), 0)
                R.Clic(f, "_bnInserisce")
            End Using
        End Sub)
        Assert.Equal(String.Format("{0:yyyy-M-d} {1:yyyy-M-d} 0 0 1 0", Date.Today, fine),
                     CStr(R.Valore("SELECT CONCAT(YYINIZIO, '-', MMINIZIO, '-', GGINIZIO, ' ', YYFINE, '-', MMFINE, '-', GGFINE, ' ', PERPETUA, ' ', LUN, ' ', SAB, ' ', DOM) FROM BOUNDED WHERE CODICE = @p0", codice)))
    End Sub

    ''' <summary>
    ''' Kitchen-ticket groups (G01): of two categories routed to a station's order tickets, the
    ''' first clicked twice in the split list goes to group 2, the second clicked once to group 1.
    ''' </summary>
    <Fact>
    Public Sub Dispositivi_GruppiComande()
        Dim postazione = AppParameters.Postazione, n = "T" & Nuovo()
        For Each c In {"A", "B"}
            R.Valore("INSERT INTO CATEGORIE (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", n & c)
            R.Valore("INSERT INTO REGISTRATORI_CATEGORIE (TIPO, CODPOSTAZIONE, NOMEPORTA, CODCATEGORIA) VALUES ('COMANDE', @p0, 'COM1', @p1)", postazione, n & c)
        Next
        Try
            R.DallaPiastrella(Of A080_DispositiviStampa)("_pbp_X03 _pbp_S01", Sub(f)
                Dim gruppi = CType(R.Campo(f, "_lsvSuddivisioneComande"), ListView)
                Dim c0 As Control = gruppi
                While c0 IsNot Nothing
                    If TypeOf c0 Is TabPage Then CType(c0.Parent, TabControl).SelectedTab = CType(c0, TabPage)
                    c0 = c0.Parent
                End While
                Application.DoEvents()
                For Each c In {"A", "A", "B"}
                    gruppi.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = n & c).Selected = True
                    Application.DoEvents()
                Next
                Assert.True(_r._messaggi.Count = 0, String.Join(" | ", _r._messaggi))
                Assert.Equal({"2", "1"}, gruppi.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(2).Text))
            End Sub)
            Assert.Equal("A2 B1", CStr(R.Valore("SELECT GROUP_CONCAT(CONCAT(RIGHT(CODCATEGORIA, 1), GRUPPOCOMANDE) ORDER BY CODCATEGORIA SEPARATOR ' ') FROM REGISTRATORI_GRUPPICOMANDE WHERE CODPOSTAZIONE = @p0 AND CODCATEGORIA LIKE CONCAT(@p1, '%')", postazione, n)))
            Assert.Empty(_r._messaggi)
        Finally
            R.Valore("DELETE FROM REGISTRATORI_CATEGORIE WHERE CODPOSTAZIONE = @p0 AND CODCATEGORIA LIKE CONCAT(@p1, '%')", postazione, n)
            R.Valore("DELETE FROM REGISTRATORI_GRUPPICOMANDE WHERE CODPOSTAZIONE = @p0 AND CODCATEGORIA LIKE CONCAT(@p1, '%')", postazione, n)
        End Try
    End Sub

    ''' <summary>
    ''' The station's settings (G01): the card reader's port chosen, the till display set to show the
    ''' subtotal rather than the articles, the report header and footer saved in the settings file.
    ''' </summary>
    <Fact>
    Public Sub Dispositivi_LettoreDisplayEProspetto()
        Dim impostazioni = _VG_mainRoot & "Configs\Impostazioni.xml"
        Dim originale = IO.File.ReadAllBytes(impostazioni.Replace("\", "/"))
        Try
            R.DallaPiastrella(Of A080_DispositiviStampa)("_pbp_X03 _pbp_S01", Sub(f)
                R.Scegli(f, "_cmbPortaPhotoEuro", "COM3")
                CType(R.Campo(f, "_chkVisualizzaArticoliDisplay"), CheckBox).Checked = True
                CType(R.Campo(f, "_chkVisualizzaSubtotaleDisplay"), CheckBox).Checked = True
                R.Scrivi(f, "_txtIntestazioneProspetto", "BAR SPORT" & vbCrLf & "VIA ROMA 1", "_txtCodaProspetto", "A PRESTO")
                R.Clic(f, "_btnSalvaImpostazioniProspetto")
                Assert.True(_r._messaggi.Count = 0, String.Join(" | ", _r._messaggi))
            End Sub)
            Assert.Equal("PHOTOEURO3 COM3", CStr(R.Valore("SELECT CONCAT(d.DESCRIZIONE, ' ', p.DENOMINAZIONE) FROM DISPOSITIVI_POSTAZIONE d JOIN PORTECOMUNICAZIONE p ON p.ID = d.PORTA WHERE d.CODPOSTAZIONE = @p0 AND d.IDDISPOSITIVO = 0", AppParameters.Postazione)))
            Assert.Equal("0 1", CStr(R.Valore("SELECT CONCAT(VISUALIZZA_ARTICOLI_DISPLAY, ' ', VISUALIZZA_SUBTOTALE_DISPLAY) FROM IMPOSTAZIONI_OPERATORE_POSTAZIONE WHERE CODOPERATORE = @p0 AND CODPOSTAZIONE = @p1", _VG_UTENTE_codice, AppParameters.Postazione)))
            Assert.Equal("BAR SPORT\nVIA ROMA 1 A PRESTO", GestioneXml.GetValoreXML(impostazioni, "//intestazioneProspetto/text()") & " " & GestioneXml.GetValoreXML(impostazioni, "//codaProspetto/text()"))
            Assert.Empty(_r._messaggi)
        Finally
            IO.File.WriteAllBytes(impostazioni.Replace("\", "/"), originale)
            R.Valore("DELETE FROM DISPOSITIVI_POSTAZIONE WHERE CODPOSTAZIONE = @p0 AND IDDISPOSITIVO = 0", AppParameters.Postazione)
            R.Valore("DELETE FROM IMPOSTAZIONI_OPERATORE_POSTAZIONE WHERE CODOPERATORE = @p0 AND CODPOSTAZIONE = @p1", _VG_UTENTE_codice, AppParameters.Postazione)
        End Try
    End Sub

    ''' <summary>A quantity typed on the numeric keypad the next time it opens.</summary>
    Private Shared Function Tastierino(ByVal cifre As String) As Timer
        Return AllaFinestra(Of TastierinoNumericoNEW)(Sub(k)
                                                          For Each c In cifre
                                                              R.Clic(k, "_btn" & c)
                                                          Next
                                                          R.Clic(k, "_btnInvio")
                                                      End Sub)
    End Function

    ''' <summary>
    ''' Distribution to a satellite newsstand (E03, the main window's tile, with the newsstand module
    ''' on as a key would set it): a customer and an issue found by their search boxes, 5 copies
    ''' delivered with their delivery note; then, on that delivery, 2 copies returned with the
    ''' return note and the 3 kept sold on the till (account 1000), a receipt on the station's printer;
    ''' the reports of today's returns and of what was supplied and returned.
    ''' </summary>
    <Fact>
    Public Sub EdicolaDistribuzione_ConsegnaEResaVendutaInCassa()
        Dim n = Nuovo(), barcode = "978" & (Now.Ticks Mod 10000000000L).ToString("0000000000")
        Dim articolo = Testata(n, barcode, "01")
        R.Valore("UPDATE ARTICOLI SET PREZZOVENDITA = 1.5 WHERE CODICE = @p0", articolo)
        R.Valore("INSERT INTO CLIENTI (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", "CE" & n, "SATELLITE " & n)
        Dim stampante = IO.Path.Combine(IO.Path.GetTempPath(), "edicola-" & n) & "/"
        IO.Directory.CreateDirectory(stampante)
        R.Valore("INSERT INTO REGISTRATORI_POSTAZIONE (CODPOSTAZIONE, NOMEPORTA, DESCRIZIONE, FLUSSO, PERCORSO, REGDEFAULT) VALUES (@p0, 'COM1', 'OLIVETTI PRT 100F', 'HARDWARE', @p1, 1)",
                 AppParameters.Postazione, stampante)
        Try
            R.DallaPiastrella(Of A052_EdicolaDistribuzione)("_pbp_X01 _pbp_S07 _pbp_S03", Sub(f)
                R.Scrivi(f, "_txtRicercaCliente", "SATELLITE " & n)
                CType(R.Campo(f, "_rdbBarcode"), RadioButton).Checked = True
                R.Scrivi(f, "_txtRicercaProdotto", barcode)
                Using t = Tastierino("5")
                    R.Clic(f, "_btnAggiungi")
                End Using
                R.Clic(f, "_btnInserisciDistribuzione")
                Assert.Equal("5 0 0", CStr(R.Valore("SELECT CONCAT(QTAEVASA, ' ', QTARESA, ' ', TRANSAZIONECHIUSA) FROM DISTRIBUZIONI_SATELLITI WHERE CODCLIENTE = @p0 AND CODARTICOLO = @p1", "CE" & n, articolo)))

                CType(R.Campo(f, "_lsvDistribuzioniCliente"), ListView).Items(0).Selected = True
                Application.DoEvents()
                Dim righe = CType(R.Campo(f, "_lsvDistribuzione"), ListView)
                righe.Items(0).Selected = True
                Using t = Tastierino("2")
                    GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(righe, {EventArgs.Empty})
                End Using
                R.Clic(f, "_btnEffettuaResa")
                ' the reports: today's returns of the customer, supplied and returned in a period
                CType(R.Campo(f, "_chkRicercaNelleEvasioni"), CheckBox).Checked = True
                R.Clic(f, "_btnResiDelGiorno")
                R.Clic(f, "_bn_fornito_reso")
            End Sub)
        Finally
            R.Valore("DELETE FROM REGISTRATORI_POSTAZIONE WHERE CODPOSTAZIONE = @p0 AND PERCORSO = @p1", AppParameters.Postazione, stampante)
        End Try
        Assert.Equal({"Inserisci evasione: confermare?"}, _r._messaggi)
        Assert.Equal("5 2 3 1", CStr(R.Valore("SELECT CONCAT(QTAEVASA, ' ', QTARESA, ' ', QTAVENDUTA, ' ', NUMERORESA > 0) FROM DISTRIBUZIONI_SATELLITI WHERE CODCLIENTE = @p0 AND CODARTICOLO = @p1", "CE" & n, articolo)))
        Assert.Equal(4, _r._stampe.Count)
        Assert.All(_r._stampe, Sub(s) Assert.Contains("QUOTIDIANO " & n, s))
        Assert.Contains("RPT_DISTRIBUZIONE (1 rows)", _r._stampe(2))
        Assert.Contains("RPT_RESI_FORNITI (1 rows)", _r._stampe(3))
        Assert.Equal(3D, CDec(R.Valore("SELECT SUM(QUANTITA) FROM RIGHESCONTRINI WHERE CODARTICOLO = @p0", articolo)))
        Assert.Single(IO.Directory.GetFiles(stampante, "Scontrino_*.txt"))
        IO.Directory.Delete(stampante, True)
        ' the notes exported as PDF, under the run folder's Reports as the stand-in maps C:\PROGETTI_RETAIL\MASTER
        Dim codice = CStr(R.Valore("SELECT TRIM(CODEVASIONE) FROM DISTRIBUZIONI_SATELLITI WHERE CODCLIENTE = @p0", "CE" & n))
        Dim bolle = IO.Path.Combine(Environment.CurrentDirectory, "..", "..", "Reports", "Effettivi", "EDICOLA")
        For Each pdf In {"BOLLE_EVASE/BE-" & codice, "BOLLE_RESE/BR-" & codice, "BOLLE_RESE/BR-CE" & n}
            Dim file = IO.Path.Combine(bolle, pdf & "-" & Today.ToString("yyyyMMdd") & ".pdf")
            Assert.True(IO.File.Exists(file), file)
            IO.File.Delete(file)
        Next
    End Sub

    ''' <summary>Distribution (E03): of three customers listed, the one picked, whose name is part of another's, is the one selected.</summary>
    <Fact>
    Public Sub EdicolaDistribuzione_ClienteSceltoDallaLista()
        Dim n = Nuovo(), codice As String = Nothing
        R.Valore("INSERT INTO CLIENTI (CODICE, DENOMINAZIONE) VALUES (@p0, @p1), (@p2, @p3), (@p4, @p5)",
                 "CA" & n, "ALFA " & n, "CB" & n, "SAT " & n, "CC" & n, "SAT " & n & " B")
        R.DallaPiastrella(Of A052_EdicolaDistribuzione)("_pbp_X01 _pbp_S07 _pbp_S03", Sub(f)
            R.Scrivi(f, "_txtRicercaCliente", n)
            CType(R.Campo(f, "_lstRicercaCliente"), ListBox).SelectedIndex = 1
            codice = CStr(R.Campo(R.Campo(f, "_clienteSelezionato"), "Codice"))
        End Sub)
        Assert.Equal("CB" & n, codice)
    End Sub

    ''' <summary>
    ''' Bundle choice on the till (A056, as A012 opens it when a touch key's article is in more than
    ''' one bundle of the station): the second bundle chosen, its articles go on the till's account.
    ''' </summary>
    <Fact>
    Public Sub EdicolaBundle_SceltaTraDueInCassa()
        Dim n = Nuovo()
        For Each a In {"X", "Y", "Z"}
            R.Valore("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, PREZZOVENDITA) VALUES (@p0, @p0, 1)", "AB" & n & a)
        Next
        For Each b In {"A:XY", "B:XZ"}
            R.Valore("INSERT INTO BOUNDED (CODICE, DENOMINAZIONE, PERPETUA) VALUES (@p0, @p0, 1)", "BN" & n & b(0))
            For Each a In b.Substring(2)
                R.Valore("INSERT INTO ANAARTICOLI_BOUNDED (CODBOUNDED, CODARTICOLO, CODPOSTAZIONE) VALUES (@p0, @p1, @p2)", "BN" & n & b(0), "AB" & n & a, AppParameters.Postazione)
            Next
        Next
        R.Valore("DELETE FROM CONTISCONTRINO WHERE CODPOSTAZIONE = @p0", AppParameters.Postazione)
        Dim scelta = AllaFinestra(Of A056_EdicolaBundleSelezione)(
            Sub(d)
                Dim griglia = CType(R.Campo(d, "_gridData"), DataGrid)
                Dim cella = griglia.GetCellBounds(1, 0)
                GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(griglia, {New MouseEventArgs(MouseButtons.Left, 1, cella.X + 2, cella.Y + 2, 0)})
            End Sub)
        Try
            Using w = Principale()
                CType(R.Campo(w, "A012_Scontrino1"), A012_Scontrino).RICEZIONE_TOUCH_PULSANTE_CLICK("AB" & n & "X")
            End Using
            Assert.Empty(_r._messaggi)
            Assert.Equal("ABX ABZ", CStr(R.Valore("SELECT GROUP_CONCAT(CONCAT(LEFT(CODARTICOLO, 2), RIGHT(CODARTICOLO, 1)) ORDER BY CODARTICOLO SEPARATOR ' ') FROM CONTISCONTRINO WHERE CODPOSTAZIONE = @p0", AppParameters.Postazione)))
        Finally
            scelta.Dispose()
            R.Valore("DELETE FROM CONTISCONTRINO WHERE CODPOSTAZIONE = @p0", AppParameters.Postazione)
        End Try
    End Sub

End Class
