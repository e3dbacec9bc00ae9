Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>Orders built from sales (A185 fast orders) and the other order jobs of A110-A187.</summary>
Public Class OrdiniAutomaticiTests

    ''' <summary>A110 on a new draft order of the supplier (tab Compilazione), then its Genera, which opens A114 (dialogo).</summary>
    Private Shared Sub Genera(ByVal fornitore As String, ByVal numero As Integer, ByVal dialogo As Action(Of Form))
        ' Opens A110 with no arguments. It inserts a draft with the given number for the supplier,
        ' then selects it and clicks Genera. Every step must succeed in this order, or the handler
        ' never sees the A114 dialog.
        Using a As New A110_Ordini(Nothing, Nothing, 0D, 0D)
            a.Show()
            ' The compilation control is a private field, reached by its name; the draft's
            ' supplier and number are typed into it.
            Dim c = Campo(Of LIBOrdini.OrdiniCompilazione)(a, "_ordiniCompilazioneControl")
            c.TabControl.SelectedIndex = 0
            c.Fornitore = fornitore
            Campo(Of TextBox)(c, "_txtNOrd").Text = CStr(numero)
            ' Inserisci must report success; otherwise there is no draft to select on the next
            ' tab.
            Assert.True(c.Inserisci())
            c.TabControl.SelectedIndex = 1
            Dim ordini = Campo(Of ComboBox)(c, "_cmbInsertOrdineSelezionato")
            ' Picks the last entry, where the draft just inserted is expected to be listed.
            ordini.SelectedIndex = ordini.Items.Count - 1
            ' The dialog handler is queued before the click, so it is ready when Genera opens A114
            ' and drives it instead of a user.
            Banco.Dialoghi.Enqueue(dialogo)
            Banco.Clic(a, "_bnGenera")
        End Using
    End Sub

    ''' <summary>One supplier with two articles, both sold today; returns the supplier's name.</summary>
    Private Shared Function Vendite(ByVal n As Long) As String
        ' The supplier name carries n, so the order queries can filter by name without seeing
        ' other runs.
        Dim fornitore As String = "FORNITORE VENDITE " & n
        Banco.Sql("INSERT INTO FORNITORI (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", "FV" & n, fornitore)
        ' One receipt dated now, so a period of today covers both sales lines.
        Banco.Sql("INSERT INTO SCONTRINI (CODICE, DATA, IDCONTO) VALUES (@p0, @p1, 1)", "0V" & n, Now)
        ' Article A is sold 3 times and B 5 times, all at price 2. These are the quantities every
        ' order test expects back.
        For Each a In {New With {.c = "A", .q = 3}, New With {.c = "B", .q = 5}}
            Banco.Sql("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODFORNITORE, PREZZO) VALUES (@p0, @p1, @p2, 2)", a.c & n, "VENDUTO " & a.c, "FV" & n)
            Banco.Sql("INSERT INTO RIGHESCONTRINI (CODSCONTRINO, CODARTICOLO, QUANTITA) VALUES (@p0, @p1, @p2)", "0V" & n, a.c & n, a.q)
        Next
        Return fornitore
    End Function

    <Fact>
    Public Sub OrdineFast_UnPulsanteFaLOrdineDalVendutoDelGiorno()
        Banco.Prepara()
        ' Now.Ticks Mod 10^12 keeps at most twelve digits, so each run gets its own supplier,
        ' article and receipt codes. For example, n = 123456789012 gives articles "A123456789012"
        ' and "B123456789012", and the later query filtered by supplier name sees only this run's
        ' order.
        Dim n As Long = Now.Ticks Mod 1000000000000L
        Dim fornitore = Vendite(n)
        ' The button name is the last eight digits of n with "F" in front, e.g. n = 123456789012
        ' gives "F56789012". It is unique per run, so the button search finds one match.
        Dim pulsante As String = "F" & (n Mod 100000000L)
        Banco.Sql("INSERT INTO ORDINI_FAST (DENOMINAZIONEFORNITORE, TIPORIORDINO, NOMEPULSANTE, GGSTATISTICA) VALUES (@p0, 0, @p1, 1)", fornitore, pulsante)
        Using f As New A185_OrdiniFast(Nothing, Nothing, 0, 0)
            f.Show()
            ' First throws if no control shows the button's text, which would mean the fast-order
            ' row was not turned into a button.
            CType(Banco.Tutti(f).First(Function(c) c.Text = pulsante), Button).PerformClick()
            Assert.Empty(Banco.Messaggi)
        End Using
        Dim righe = Banco.Tabella("SELECT v.CODARTICOLO, c.QUANTITA FROM ORDINI o JOIN VOCIINORDINE v ON v.CODORDINE = o.CODICE " &
                                  "JOIN VOCIINORDINE_CLIENTI c ON c.CODVOCE = v.CODICE WHERE o.DENOMINAZIONEFORNITORE = @p0 ORDER BY v.CODARTICOLO", fornitore)
        ' Each order line must carry the quantity sold: "A<n>:3" and "B<n>:5". CDbl makes the
        ' stored number print as 3 rather than in a column-specific format.
        Assert.Equal({"A" & n & ":3", "B" & n & ":5"}, righe.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & ":" & CDbl(r(1))))
    End Sub
    ''' <summary>A110's Genera on a draft order: A114 fills it from the sales of the period (quantity sold).</summary>
    <Fact>
    Public Sub OrdineAutomatico_RiempieLOrdineDalVenduto()
        Banco.Prepara()
        Dim n As Long = Now.Ticks Mod 1000000000000L
        Dim fornitore = Vendite(n)
        Genera(fornitore, 5, Sub(d)
                                ' Start and end are both today, matching the receipt written by
                                ' Vendite.
                                Campo(Of DateTimePicker)(d, "_dtpDataInizio").Value = Today
                                Campo(Of DateTimePicker)(d, "_dtpDataFine").Value = Today
                                ' The sold-quantity mode is what makes the expected line
                                ' quantities equal the sales.
                                Campo(Of RadioButton)(d, "_rdbVenduto").Checked = True
                                Banco.Clic(d, "_bnEsegui")
                            End Sub)
        Assert.Empty(Banco.Messaggi)
        Dim righe = Banco.Tabella("SELECT v.CODARTICOLO, c.QUANTITA FROM ORDINI o JOIN VOCIINORDINE v ON v.CODORDINE = o.CODICE " &
                                  "JOIN VOCIINORDINE_CLIENTI c ON c.CODVOCE = v.CODICE WHERE o.DENOMINAZIONEFORNITORE = @p0 AND o.NUMEROORDINE = 5 ORDER BY v.CODARTICOLO", fornitore)
        Assert.Equal({"A" & n & ":3", "B" & n & ":5"}, righe.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & ":" & CDbl(r(1))))
    End Sub

    ''' <summary>
    ''' The dictionary holds texts, not placeholders (a value with its own key, "click", a form's class name or
    ''' "Titolo form"), and A114, opened
    ''' by A110's Genera, shows in its day-count and spending boxes the numbers it then reads.
    ''' </summary>
    <Fact>
    Public Sub Dizionario_TestiEBoxNumericiDiA114()
        Banco.Prepara()
        ' Every Form class name in the A110 assembly, plus "Titolo form", counts as a leftover
        ' placeholder if it appears as a dictionary value.
        Dim forme = GetType(A110_Ordini).Assembly.GetTypes().Where(Function(t) GetType(Form).IsAssignableFrom(t)).Select(Function(t) t.Name).Concat({"Titolo form"}).ToList()
        ' An entry is flagged if its value contains its own key, or the key with a dot after its
        ' fourth character (key "A114abc" checked as "A114.abc"). It is also flagged if the value
        ' is a form name, or if it holds "click" as a whole word in any case.
        Dim segnaposto = Libreria_Impostazioni._VG_linguaDizionario.Where(
            Function(d) d.Value.Contains(d.Key) OrElse d.Value.Contains(d.Key.Substring(0, 4) & "." & d.Key.Substring(4)) OrElse forme.Contains(d.Value) OrElse
                        Text.RegularExpressions.Regex.IsMatch(d.Value, "\bclick\b", Text.RegularExpressions.RegexOptions.IgnoreCase))
        ' Failures list as "key=value", so the message names each offending entry.
        Assert.Empty(segnaposto.Select(Function(d) d.Key & "=" & d.Value))
        Dim n As Long = Now.Ticks Mod 1000000000000L
        Dim fornitore = Vendite(n)
        Dim diverse As New List(Of String), fido As String = Nothing
        Genera(fornitore, 6, Sub(d)
                                ' Each pair is "text-box suffix:field name". The box "_txt"+first
                                ' must show exactly the private integer "_"+second, e.g.
                                ' "_txtGiorniVenduto" against "_giorniPerMediaVenduto".
                                For Each b In {"GiorniVenduto:giorniPerMediaVenduto", "GiorniChiusuraPeriodoConsiderato:giorniChiusuraPeriodoConsiderato",
                                               "ChiusuraPrevista:giorniChiusuraPrevista", "GiorniConsegnatoIl:giorniConsegnatoIl", "GiorniCoperturaOrdine:giorniCoperturaOrdine"}
                                    Dim nomi = b.Split(":"c)
                                    Dim testo = Campo(Of TextBox)(d, "_txt" & nomi(0)).Text
                                    If testo <> Campo(Of Integer)(d, "_" & nomi(1)).ToString() Then diverse.Add(nomi(0) & "=" & testo)
                                Next
                                fido = Campo(Of TextBox)(d, "_TxtFido").Text
                                ' Closes A114 with Annulla, so nothing is generated and only the
                                ' shown values are checked.
                                Banco.Clic(d, "_bnAnnulla")
                            End Sub)
        Assert.Empty(diverse)
        ' The spending box must hold a plain integer: "150" passes, while "0150" or "150.5" fail
        ' because CInt's round trip gives another string.
        Assert.True(IsNumeric(fido) AndAlso CInt(fido).ToString() = fido, fido)
    End Sub
End Class

''' <summary>A122 EasyControl, as A110 opens it for the sent order selected in OrdiniRicezione, and its report.</summary>
Public Class ControlloSemplificatoTests

    <Fact>
    Public Sub LettureBarcode_AggiornanoLaQuantitaArrivata()
        Banco.Prepara()
        Dim n As Long = Now.Ticks Mod 1000000000000L
        ' The sent order header that A122 loads by its code "O"&n.
        Banco.Sql("INSERT INTO ORDINI (CODICE, KEYAZ, PROGID, NUMEROORDINE, DATACREAZIONE, DENOMINAZIONEFORNITORE, STATO) VALUES (@p0, @p1, 0, 9, @p2, 'SPEDITO', 1)",
                  "O" & n, AppParameters.Azienda, Now)
        For Each a In {"A", "B"}
            Banco.Sql("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODEBARCODE) VALUES (@p0, @p1, @p2)", a & n, "CONTROLLATO " & a, "80" & a & n)
            Banco.Sql("INSERT INTO VOCIINORDINE (CODICE, CODORDINE, CODARTICOLO, UDM) VALUES (@p0, @p1, @p2, 'PZ')", "V" & a & n, "O" & n, a & n)
            ' The ID is computed in the insert as MAX(ID)+1, giving 1 on an empty table.
            Banco.Sql("INSERT INTO VOCIINORDINE_CLIENTI (ID, CODICE, CODVOCE, QUANTITA) SELECT IFNULL(MAX(ID), 0) + 1, @p0, @p1, 4 FROM VOCIINORDINE_CLIENTI", "C" & a & n, "V" & a & n)
            ' Each received line starts with quantity 4 and no arrived quantity, so A's arrival
            ' stays 0.
            Banco.Sql("INSERT INTO VOCIRICEVUTE (ID, CODICE, CODVOCE, CODVOCECLIENTE, QUANTITA) SELECT IFNULL(MAX(ID), 0) + 1, @p0, @p1, @p2, 4 FROM VOCIRICEVUTE",
                      "R" & a & n, "V" & a & n, "C" & a & n)
        Next
        Using f As New A122_OrdiniControlloSemplificato(Nothing, Nothing, 0, 0, "O" & n)
            f.Show()
            ' Pumps pending messages, so work queued while the form shows finishes before the grid
            ' is read.
            Application.DoEvents()
            Dim barcode = Campo(Of TextBox)(f, "_txt_barcode")
            Dim griglia = Campo(Of DataGridView)(f, "_dgv_lista")
            ' "999" matches no barcode and must yield the one message asserted below. "80B"&n
            ' selects article B.
            For Each letto In {"999", "80B" & n}
                barcode.Text = letto
                Banco.Esegui(f, "_txtBarcode_KeyDown", barcode, New KeyEventArgs(Keys.Enter))
            Next
            ' The scanned article's arrived quantity is open for editing: the user types it.
            griglia.EditingControl.Text = "2"
            ' EndEdit commits the typed 2 into B's arrived quantity.
            griglia.EndEdit()
            Assert.Equal({"PRODOTTO NON PRESENTE NELL'ANAGRAFICA"}, Banco.Messaggi)
            ' its report lists the articles whose arrived quantity differs from the requested
            Dim pdf = IO.Path.Combine(IO.Path.GetTempPath(), "easycontrol-" & n & ".pdf")
            ' BeginInvoke defers the export until the viewer has finished opening; the viewer is
            ' then closed so the print click returns.
            Banco.Dialoghi.Enqueue(Sub(v) v.BeginInvoke(Sub()
                                                            CType(v, NuovaReportViewer).EsportazioneReport(pdf)
                                                            v.Close()
                                                        End Sub))
            Banco.Clic(f, "_bn_stampa")
            ' The PDF bytes are read as text, so the report's contents can be searched.
            Dim stampato = Text.Encoding.GetEncoding(28591).GetString(IO.File.ReadAllBytes(pdf))
            IO.File.Delete(pdf)
            ' Two rows are expected: A (4 asked, 0 arrived) and B (4 asked, 2 arrived). Both
            ' differ from the request.
            Assert.Contains("RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL \(2 rows\)", stampato)
            Assert.Contains("| CONTROLLATO B | 4 | 2 |", stampato)
            Campo(Of Button)(f, "_bn_esci").PerformClick()
        End Using
        Dim r = Banco.Tabella("SELECT CODICE, QUANTITAARRIVATA, MODIFICATAEASYCONTROL FROM VOCIRICEVUTE WHERE CODICE IN (@p0, @p1) ORDER BY CODICE", "RA" & n, "RB" & n)
        ' Ordered by code, RA then RB: A stays 0 and unflagged, while B is 2 and marked as changed
        ' by EasyControl.
        Assert.Equal({"0:False", "2:True"}, r.Rows.Cast(Of DataRow).Select(Function(x) CDbl(x(1)) & ":" & CBool(x(2))))
    End Sub

    ''' <summary>Undo before any edit has nothing to undo: the first row's arrived quantity stays.</summary>
    <Fact>
    Public Sub AnnullaPrimaDiOgniModifica_LasciaLaQuantitaArrivata()
        Banco.Prepara()
        Dim n As Long = Now.Ticks Mod 1000000000000L
        Banco.Sql("INSERT INTO ORDINI (CODICE, KEYAZ, PROGID, NUMEROORDINE, DATACREAZIONE, DENOMINAZIONEFORNITORE, STATO) VALUES (@p0, @p1, 0, 9, @p2, 'SPEDITO', 1)",
                  "O" & n, AppParameters.Azienda, Now)
        Banco.Sql("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE) VALUES (@p0, 'ANNULLATO')", "A" & n)
        Banco.Sql("INSERT INTO VOCIINORDINE (CODICE, CODORDINE, CODARTICOLO, UDM) VALUES (@p0, @p1, @p2, 'PZ')", "V" & n, "O" & n, "A" & n)
        Banco.Sql("INSERT INTO VOCIINORDINE_CLIENTI (ID, CODICE, CODVOCE, QUANTITA) SELECT IFNULL(MAX(ID), 0) + 1, @p0, @p1, 4 FROM VOCIINORDINE_CLIENTI", "C" & n, "V" & n)
        ' Arrived is preset to 3, so any undo that rewrote it would show up in the final check.
        Banco.Sql("INSERT INTO VOCIRICEVUTE (ID, CODICE, CODVOCE, CODVOCECLIENTE, QUANTITA, QUANTITAARRIVATA) SELECT IFNULL(MAX(ID), 0) + 1, @p0, @p1, @p2, 4, 3 FROM VOCIRICEVUTE",
                  "R" & n, "V" & n, "C" & n)
        Using f As New A122_OrdiniControlloSemplificato(Nothing, Nothing, 0, 0, "O" & n)
            f.Show()
            Application.DoEvents()
            Banco.Clic(f, "bn_annullaUltOperazione")
            Assert.Empty(Banco.Messaggi)
            Campo(Of Button)(f, "_bn_esci").PerformClick()
        End Using
        Dim r = Banco.Tabella("SELECT QUANTITAARRIVATA, MODIFICATAEASYCONTROL FROM VOCIRICEVUTE WHERE CODICE = @p0", "R" & n)
        ' Both the preset 3 and the unset flag must survive the undo.
        Assert.Equal("3:False", CDbl(r.Rows(0)(0)) & ":" & CBool(r.Rows(0)(1)))
    End Sub
End Class
