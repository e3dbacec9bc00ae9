Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>Deferred invoicing (A131, as A010 opens it for H03) of a customer's DDTs.</summary>
Public Class FatturazioneTests

    ''' <summary>A customer and two DDTs of today, each closed by the till on a sale of that customer (lines as the till stores them, course digit first).</summary>
    Friend Shared Function ClienteConDueDdt(ByRef ddt() As String, Optional ByVal tipo As String = "DDT") As String
        ' The same ticks-modulo-10^9 suffix keeps customer, article and document codes unique per
        ' run.
        Dim n As Long = Now.Ticks Mod 1000000000L
        Dim cliente As String = "CLF" & n
        Banco.Sql("INSERT INTO CLIENTI (CODICE, DENOMINAZIONE, VIA) VALUES (@p0, @p1, 'Via Po 2')", cliente, "Albergo Sole " & n)
        ' A single article at 22% serves both DDTs.
        Banco.Sql("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, ALIQUOTAIVA) VALUES (@p0, 'Acqua minerale', 22)", "AFA" & n)
        ddt = {"DDA" & n, "DDB" & n}
        ' sale codes below the till's own, which its test finds as MAX(CODICE)
        For i As Integer = 0 To 1
            ' DDT numbers are 900 and 901, so ddt(1) is number 901, the one the tests look up. The
            ' tipo parameter lets the attestato test reuse the same setup.
            Banco.Sql("INSERT INTO DOCUMENTI_EMESSI (CODICE, TIPO, CODAZIENDA, NUMERO, DATA) VALUES (@p0, @p3, @p1, @p2, NOW())", ddt(i), AppParameters.Azienda, 900 + i, tipo)
            ' Each sale is linked to its DDT by CODDOCUMENTO and to the customer by CODCLIENTE,
            ' with a total of 12.2.
            Banco.Sql("INSERT INTO SCONTRINI (CODICE, DATA, IDCONTO, CODDOCUMENTO, CODCLIENTE, TOTALE) VALUES (@p0, NOW(), 1, @p1, @p2, 12.2)", "0S" & ddt(i), ddt(i), cliente)
            ' 10 × 1.22 = 12.2 per sale. Across the two DDTs that is 20 units and 24.40, the
            ' figures the invoice tests assert.
            Banco.Sql("INSERT INTO RIGHESCONTRINI (CODSCONTRINO, CODARTICOLO, DESCRIZIONE, QUANTITA, PREZZOUNITARIO, IMPORTO) VALUES (@p0, @p1, '1Acqua minerale', 10, 1.22, 12.2)", "0S" & ddt(i), "AFA" & n)
        Next
        Return cliente
    End Function

    Private Shared Function Differita(ByVal cliente As String) As A131_FatturazioneDifferita
        Dim f As New A131_FatturazioneDifferita(Nothing, Nothing, 0, 0)
        f.Show()
        ' The customer is assigned after Show, so the form's load has already run when the
        ' customer is set.
        f.Cliente = New Values.Cliente With {.codice = cliente, .denominazione = "Albergo Sole"}
        Return f
    End Function

    <Fact>
    Public Sub FatturaDifferitaSemplificata_FaturaIDdtDelClienteEStampa()
        Banco.Prepara()
        DocumentiTests.ChiudiAnteprime()
        Dim ddt() As String = Nothing
        Dim cliente As String = ClienteConDueDdt(ddt)
        Using f As A131_FatturazioneDifferita = Differita(cliente)
            Banco.Clic(f, "_bnQuery")
            Dim righe = CType(Campo(Of DataGrid)(f, "_gridDdt").DataSource, DataTable)
            ' Both DDTs of the customer are listed.
            Assert.Equal(2, righe.Rows.Count)
            ' a DDT clicked in the list is opened from its stored PDF
            Dim ddtPdf As String = Path.GetFullPath(Path.Combine("..", "..", "Reports", "Effettivi", "DDT_EMESSI", "901_" & Today.ToString("ddMMyyyy") & ".pdf"))
            File.WriteAllText(ddtPdf, "%PDF-1.4")
            Dim aperti As String = DocumentiTests.RegistroAperture()
            Try
                Dim g = Campo(Of DataGrid)(f, "_gridDdt")
                ' Setting CurrentRowIndex selects the 901 row, which is ddt(1).
                g.CurrentRowIndex = righe.Rows.IndexOf(righe.Select("NUMERO = 901")(0))
                Dim r = g.GetCellBounds(g.CurrentRowIndex, 0)
                ' Runs the form's MouseDown handler by name with a left click 2 px inside the
                ' first cell. That click opens the stored PDF through the opener.
                Banco.Esegui(f, "_gridDdt_MouseDown", g, New MouseEventArgs(MouseButtons.Left, 1, r.X + 2, r.Y + r.Height \ 2, 0))
                Assert.Equal({ddtPdf}, DocumentiTests.FileAperti(aperti))
                ' the clicked DDT left out of the invoice, and clicked again, taken back (the button's caption says which)
                Banco.Clic(f, "_bnEscludiDdt")
                ' ddt(1), the selected DDT, must now carry ESCLUSO.
                Assert.True(CBool(DocumentiTests.Valore("SELECT ESCLUSO FROM DOCUMENTI_EMESSI WHERE CODICE = @p0", ddt(1))))
                ' Clicking the same row again refreshes the button, whose caption must offer to
                ' include the excluded DDT.
                Banco.Esegui(f, "_gridDdt_MouseDown", g, New MouseEventArgs(MouseButtons.Left, 1, r.X + 2, r.Y + r.Height \ 2, 0))
                Assert.Equal("Includi DOC", Campo(Of Button)(f, "_bnEscludiDdt").Text)
                Banco.Clic(f, "_bnEscludiDdt")
                ' The second press of the button clears ESCLUSO again, so both DDTs go into the
                ' invoice.
                Assert.False(CBool(DocumentiTests.Valore("SELECT ESCLUSO FROM DOCUMENTI_EMESSI WHERE CODICE = @p0", ddt(1))))
            Finally
                File.Delete(ddtPdf)
                File.Delete(aperti)
            End Try
            Campo(Of RadioButton)(f, "_rbSemplificata").Checked = True
            Banco.Clic(f, "_bnRegistra")
        End Using
        ' The invoice code is read from the first DDT. The next assertion requires the second DDT
        ' to point to the same invoice.
        Dim fattura As String = CStr(DocumentiTests.Valore("SELECT CODFATTURA FROM DOCUMENTI_EMESSI WHERE CODICE = @p0", ddt(0)))
        Assert.False(String.IsNullOrEmpty(fattura), String.Join(" | ", Banco.Messaggi))
        Assert.Equal(fattura, CStr(DocumentiTests.Valore("SELECT CODFATTURA FROM DOCUMENTI_EMESSI WHERE CODICE = @p0", ddt(1))))
        Assert.Equal(cliente, CStr(DocumentiTests.Valore("SELECT CODCLIENTE FROM DOCUMENTI_EMESSI WHERE CODICE = @p0 AND TIPO = 'FATTURA'", fattura)))
        ' The invoice number names the PDF in the simplified deferred invoices folder.
        Dim numero As Integer = CInt(DocumentiTests.Valore("SELECT NUMERO FROM DOCUMENTI_EMESSI WHERE CODICE = @p0", fattura))
        Dim pdf As String = Path.Combine(Environment.CurrentDirectory, "..", "..", "Reports", "Effettivi", "FATTURE_DIFFERITE_SEMPLIFICATE", numero & "_" & Today.ToString("ddMMyyyy") & ".pdf")
        Dim testo As String = Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(pdf))
        File.Delete(pdf)
        ' the two DDTs' water summed on one line
        Assert.Contains("RPT_FATTURASEMPLIFICATA \(1 rows\)", testo)
        ' The two DDTs' 10 + 10 units are summed on one line, for 2 × 12.20 = 24.40 at 22%.
        Assert.Contains("| Acqua minerale | 20", testo)
        Assert.Contains("| 24.40 | 22", testo)
    End Sub

    ''' <summary>The detailed deferred invoice (A131 from tile H03) prints one line per DDT line, with its DDT named, under the shop's VAT and tax code labels.</summary>
    <Fact>
    Public Sub FatturaDifferitaDettagliata_UnaRigaPerOgniDdt()
        ' This test opens the form from the main window's tile rather than through Differita.
        Dim w As A010_Principale = Sala.Principale()
        Dim ddt() As String = Nothing
        Dim cliente As String = ClienteConDueDdt(ddt)
        Sala.Tessera(w, "H03")
        Using f As A131_FatturazioneDifferita = Campo(Of A131_FatturazioneDifferita)(w, "_formFatturaDifferita")
            f.Cliente = New Values.Cliente With {.codice = cliente, .denominazione = "Albergo Sole"}
            Campo(Of RadioButton)(f, "_rbDettagliata").Checked = True
            Banco.Clic(f, "_bnQuery")
            Banco.Clic(f, "_bnRegistra")
        End Using
        ' The invoice number is reached through the join: ddt(1)'s CODFATTURA gives the invoice
        ' row.
        Dim numero As Integer = CInt(DocumentiTests.Valore("SELECT D.NUMERO FROM DOCUMENTI_EMESSI D JOIN DOCUMENTI_EMESSI B ON B.CODFATTURA = D.CODICE WHERE B.CODICE = @p0", ddt(1)))
        Dim pdf As String = Path.Combine(Environment.CurrentDirectory, "..", "..", "Reports", "Effettivi", "FATTURE_DIFFERITE_DETTAGLIATE", numero & "_" & Today.ToString("ddMMyyyy") & ".pdf")
        Dim testo As String = Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(pdf))
        File.Delete(pdf)
        Assert.Contains("RPT_FATTURADETTAGLIATA \(2 rows\)", testo)
        ' One line per DDT: 10 × 1.22 = 12.20 at 22%, followed by the DDT's number and today's
        ' date as dd/MM/yyyy.
        Assert.Contains("| Acqua minerale | 10.0000 | PZ | 1.22 | 0.00 | 12.20 | 22 | DDT n. 901 del " & Today.ToString("dd/MM/yyyy"), testo)
        ' 2 × 12,20 = 24,40 with comma decimals in the totals.
        Assert.Contains("TotaleDocumento = 24,40", testo)
        Assert.Contains("TotaleNettoMerce = 24,40", testo)
        Assert.Contains("AziendaR4 = P.IVA: 01234567890 C.F.: 01234567890", testo)
        w.Dispose()
    End Sub

    ''' <summary>A131 from tile H03: after Annulla (Sì) the customer's DDTs listed again keep their columns, and a click on a row marks it (Escludi DOC), which draws its box ticked; after a list of Attestati they keep them too.</summary>
    <Fact>
    Public Sub FatturaDifferita_DopoAnnulla_UnClicSulDdtLoSegna()
        Dim w As A010_Principale = Sala.Principale()
        Dim ddt() As String = Nothing
        Dim cliente As String = ClienteConDueDdt(ddt)
        Sala.Tessera(w, "H03")
        Using f As A131_FatturazioneDifferita = Campo(Of A131_FatturazioneDifferita)(w, "_formFatturaDifferita")
            f.Cliente = New Values.Cliente With {.codice = cliente, .denominazione = "Albergo Sole"}
            Banco.Clic(f, "_bnQuery")
            ' where the first DDT is drawn in the first list
            Dim g = Campo(Of DataGrid)(f, "_gridDdt")
            ' The first cell's bounds are taken from the first list and compared with the same
            ' cell at the end.
            Dim cella = g.GetCellBounds(0, 0)
            Banco.Clic(f, "_bnAnnulla")
            ' After Annulla the grid's table is empty.
            Assert.Equal(0, CType(g.DataSource, DataTable).Rows.Count)
            f.Cliente = New Values.Cliente With {.codice = cliente, .denominazione = "Albergo Sole"}
            Banco.Clic(f, "_bnQuery")
            Assert.Equal(2, CType(g.DataSource, DataTable).Rows.Count)
            ' OnMouseDown is protected on Control, so it is invoked by reflection. This runs the
            ' grid's own mouse handling as a real click would, not only a named handler.
            GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(g,
                {New MouseEventArgs(MouseButtons.Left, 1, cella.X + 2, cella.Y + 2, 0)})
            ' The exclude button becomes enabled only once a row is marked.
            Assert.True(Campo(Of Button)(f, "_bnEscludiDdt").Enabled, String.Join(" | ", Banco.Messaggi))
            ' Escludi DOC: the DDT's Escluso box drawn ticked (dark check mark inside its cell)
            Banco.Clic(f, "_bnEscludiDdt")
            ' Column 3 holds the box. Shrinking its rectangle by 2 px on each side leaves out the
            ' cell borders.
            Dim casella = g.GetCellBounds(0, 3)
            casella.Inflate(-2, -2)
            Using b As New Drawing.Bitmap(g.Width, g.Height)
                g.DrawToBitmap(b, New Drawing.Rectangle(Drawing.Point.Empty, g.Size))
                ' A flat index i maps to x = i Mod width and y = i \ width. In a 10 × 8 cell, i =
                ' 23 gives (3, 2). Any pixel darker than 0.3 brightness counts as the tick.
                Assert.Contains(Enumerable.Range(0, casella.Width * casella.Height), Function(i) b.GetPixel(casella.X + i Mod casella.Width, casella.Y + i \ casella.Width).GetBrightness() < 0.3)
            End Using
            ' a list of Attestati di vendita, then the DDTs again: drawn where the first list drew them
            Banco.Clic(f, "_rbAttestati")
            Banco.Clic(f, "_bnQuery")
            Banco.Clic(f, "_rbFatture")
            Banco.Clic(f, "_bnQuery")
            ' The first cell lands on the same rectangle after the Attestati list, so the DDT
            ' columns are laid out as before.
            Assert.Equal(cella, g.GetCellBounds(0, 0))
        End Using
        w.Dispose()
    End Sub

    <Fact>
    Public Sub FatturaDifferitaSenzaCliente_NonRegistraNiente()
        Banco.Prepara()
        ' Counts issued invoices before the test, so any new invoice row would show up in the
        ' comparison.
        Dim prima As Object = DocumentiTests.Valore("SELECT COUNT(*) FROM DOCUMENTI_EMESSI WHERE TIPO = 'FATTURA'")
        Using f As New A131_FatturazioneDifferita(Nothing, Nothing, 0, 0)
            f.Show()
            Banco.Clic(f, "_bnQuery")
            Banco.Clic(f, "_bnRegistra")
            ' With no customer the query lists nothing.
            Assert.Equal(0, CType(Campo(Of DataGrid)(f, "_gridDdt").DataSource, DataTable).Rows.Count)
        End Using
        ' The number of invoices is unchanged.
        Assert.Equal(prima, DocumentiTests.Valore("SELECT COUNT(*) FROM DOCUMENTI_EMESSI WHERE TIPO = 'FATTURA'"))
    End Sub

    ''' <summary>A customer with no DDT in the period: the invoice made for nothing is not kept.</summary>
    <Fact>
    Public Sub FatturaDifferitaSenzaDdt_NonRegistraLaFattura()
        Banco.Prepara()
        DocumentiTests.ChiudiAnteprime()
        ' Mod binds tighter than &, so the code is "CLN" followed by the ticks modulo 10^9.
        Dim cliente As String = "CLN" & Now.Ticks Mod 1000000000L
        Banco.Sql("INSERT INTO CLIENTI (CODICE, DENOMINAZIONE) VALUES (@p0, 'Nessun DDT')", cliente)
        Dim fattura As String
        Using f As A131_FatturazioneDifferita = Differita(cliente)
            Banco.Clic(f, "_bnQuery")
            Banco.Clic(f, "_bnRegistra")
            ' Campo reads the form's _codFattura field: a code was produced for an invoice even
            ' with nothing to invoice.
            fattura = Campo(Of String)(f, "_codFattura")
        End Using
        ' The invoice code must not be empty.
        Assert.False(String.IsNullOrEmpty(fattura), String.Join(" | ", Banco.Messaggi))
        ' No DOCUMENTI_EMESSI row may carry that code, so the empty invoice was not kept.
        Assert.Equal(0L, CLng(DocumentiTests.Valore("SELECT COUNT(*) FROM DOCUMENTI_EMESSI WHERE CODICE = @p0", fattura)))
    End Sub

    ''' <summary>
    ''' The unattended invoicing A010's timer starts for a scheduled customer: invoice, its PDF in the
    ''' customer's folder, the PDF mailed through the local SMTP peer, a history row.
    ''' </summary>
    <Fact>
    Public Sub FatturazioneAutomatica_FatturaMandaIlPdfEScriveLoStorico()
        Banco.Prepara()
        Dim ddt() As String = Nothing
        Dim cliente As String = ClienteConDueDdt(ddt)
        ' A temporary folder per customer, with a trailing separator, receives the invoice PDF.
        Dim cartella As String = Path.Combine(Path.GetTempPath(), "fatt-auto-" & cliente) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(cartella)
        ' These four settings are the sender and SMTP server data the unattended mail uses. The
        ' server points at PeerSmtp on the loopback address.
        Libreria_Impostazioni._VG_MAIL_MITTENTE_FATTURAZIONE_AUTOMATICA = "negozio@example.test"
        Libreria_Impostazioni._VG_SMTP_FATTURAZIONE_AUTOMATICA = "127.0.0.1"
        Libreria_Impostazioni._VG_CRED_USER_FATTURAZIONE_AUTOMATICA = "negozio"
        Libreria_Impostazioni._VG_CRED_PWD_FATTURAZIONE_AUTOMATICA = "segreta"
        ' The peer must be listening before the invoicing runs, since the mail is sent during the
        ' call.
        Using smtp As New PeerSmtp()
            ' The range runs from 30 days back to today, which covers the two DDTs dated today.
            Call New A131_FatturazioneDifferita(Nothing).fatturaAutomatica(15, Today.AddDays(-30), Today, cliente, False, "albergo@example.test", cartella)
            Dim fattura As String = CStr(DocumentiTests.Valore("SELECT CODFATTURA FROM DOCUMENTI_EMESSI WHERE CODICE = @p0", ddt(1)))
            Assert.False(String.IsNullOrEmpty(fattura), String.Join(" | ", Banco.Messaggi))
            ' a customer with no birth date (as the beach forms make them) is invoiced without an error dialog
            Assert.Empty(Banco.Messaggi)
            ' Single requires exactly one file in the customer's folder.
            Dim pdf As String = Directory.GetFiles(cartella).Single()
            Assert.Contains("RPT_FATTURASEMPLIFICATA", Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(pdf)))
            ' A session must name the customer as recipient and contain the PDF's file name.
            Assert.Contains(smtp.Ricevuti, Function(m) m.Contains("RCPT TO:<albergo@example.test>") AndAlso m.Contains(Path.GetFileName(pdf)))
            ' The history row stores the PDF's full path.
            Assert.Equal(pdf, CStr(DocumentiTests.Valore("SELECT PDF FROM FATTURAZIONE_AUTOMATICA_STORICO WHERE CODCLIENTE = @p0", cliente)))
        End Using
        Directory.Delete(cartella, True)
    End Sub

    ''' <summary>
    ''' The unattended invoicing with the history table out of reach as its row is written: the invoice
    ''' already mailed to the customer is kept, with its DDTs.
    ''' </summary>
    <Fact>
    Public Sub FatturazioneAutomatica_StoricoNonScritto_FatturaMandataResta()
        Banco.Prepara()
        Dim ddt() As String = Nothing
        Dim cliente As String = ClienteConDueDdt(ddt)
        Dim cartella As String = Path.Combine(Path.GetTempPath(), "fatt-auto-" & cliente) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(cartella)
        Libreria_Impostazioni._VG_MAIL_MITTENTE_FATTURAZIONE_AUTOMATICA = "negozio@example.test"
        Libreria_Impostazioni._VG_SMTP_FATTURAZIONE_AUTOMATICA = "127.0.0.1"
        Libreria_Impostazioni._VG_CRED_USER_FATTURAZIONE_AUTOMATICA = "negozio"
        Libreria_Impostazioni._VG_CRED_PWD_FATTURAZIONE_AUTOMATICA = "segreta"
        ' Renaming the table makes the history insert fail during the invoicing below.
        Banco.Sql("RENAME TABLE FATTURAZIONE_AUTOMATICA_STORICO TO FATTURAZIONE_AUTOMATICA_STORICO_FUORI")
        Using smtp As New PeerSmtp()
            Try
                Call New A131_FatturazioneDifferita(Nothing).fatturaAutomatica(15, Today.AddDays(-30), Today, cliente, False, "albergo@example.test", cartella)
            Finally
                ' The table is renamed back in Finally, before any assertion, so a failure cannot
                ' leave it missing.
                Banco.Sql("RENAME TABLE FATTURAZIONE_AUTOMATICA_STORICO_FUORI TO FATTURAZIONE_AUTOMATICA_STORICO")
            End Try
            Assert.Contains(smtp.Ricevuti, Function(m) m.Contains("RCPT TO:<albergo@example.test>"))
            Dim fattura As String = Convert.ToString(DocumentiTests.Valore("SELECT CODFATTURA FROM DOCUMENTI_EMESSI WHERE CODICE = @p0", ddt(1)))
            Assert.False(String.IsNullOrEmpty(fattura), String.Join(" | ", Banco.Messaggi))
            ' The invoice row still exists once, together with its DDT links.
            Assert.Equal(1L, CLng(DocumentiTests.Valore("SELECT COUNT(*) FROM DOCUMENTI_EMESSI WHERE CODICE = @p0", fattura)))
        End Using
        Directory.Delete(cartella, True)
    End Sub

    ''' <summary>The unattended invoicing of DDTs at both 21% and 22% VAT: nothing is invoiced and the reason is shown.</summary>
    <Fact>
    Public Sub FatturazioneAutomatica_Iva21E22_MostraIlMotivo()
        Banco.Prepara()
        Dim ddt() As String = Nothing
        Dim cliente As String = ClienteConDueDdt(ddt)
        ' The first DDT's sale lines are set to 21%, while the second DDT's lines stay as
        ' inserted.
        Banco.Sql("UPDATE RIGHESCONTRINI SET ALIQUOTAIVA = 21 WHERE CODSCONTRINO = @p0", "0S" & ddt(0))
        Call New A131_FatturazioneDifferita(Nothing).fatturaAutomatica(15, Today.AddDays(-30), Today, cliente, False, "", Path.GetTempPath())
        ' Banco.Messaggi must hold exactly one entry: the mixed-VAT reason.
        Assert.Equal({"Sono presenti sia documenti con iva 21% che con iva 22%. Chiudere separatamente."}, Banco.Messaggi)
        ' Convert.ToString turns DBNull into "", so a NULL link and an empty one both pass.
        Assert.Equal("", Convert.ToString(DocumentiTests.Valore("SELECT CODFATTURA FROM DOCUMENTI_EMESSI WHERE CODICE = @p0", ddt(0))))
    End Sub

    ''' <summary>The invoice PDF mailed by A131 (also A186's resend) goes as a PDF attachment.</summary>
    <Fact>
    Public Sub SpedisciEmail_AllegatoPdf()
        Banco.Prepara()
        Dim pdf As String = Path.Combine(Path.GetTempPath(), "fattura-" & Now.Ticks & ".pdf")
        File.WriteAllText(pdf, "%PDF-1.4")
        Using smtp As New PeerSmtp()
            ' SpedisciEmail must return True.
            Assert.True(New A131_FatturazioneDifferita(Nothing).SpedisciEmail("negozio@example.test", "albergo@example.test", pdf, "127.0.0.1", "negozio", "segreta", 1))
            ' The peer records sessions on its own thread, so the test waits until one has been
            ' recorded.
            Sala.Attendi(Function() smtp.Ricevuti.Count > 0)
            ' Header case varies between mail writers, so the search ignores case.
            Assert.Contains(smtp.Ricevuti, Function(m) m.IndexOf("Content-Type: application/pdf", StringComparison.OrdinalIgnoreCase) >= 0)
        End Using
        File.Delete(pdf)
    End Sub

    ''' <summary>
    ''' A186 (H07): a customer's schedule is saved, and an invoice PDF of its history is mailed again
    ''' (double click on the history row), which adds a history row.
    ''' </summary>
    <Fact>
    Public Sub ProgrammazioneEReinvioPdf_DaFatturazioneAutomatica()
        Banco.Prepara()
        Dim ddt() As String = Nothing
        Dim cliente As String = ClienteConDueDdt(ddt)
        Dim pdf As String = Path.Combine(Path.GetTempPath(), cliente & ".pdf")
        File.WriteAllText(pdf, "%PDF-1.4")
        ' A history row made beforehand is the row double-clicked below, and the resend adds a
        ' second.
        Banco.Sql("INSERT INTO FATTURAZIONE_AUTOMATICA_STORICO (CODCLIENTE, DAYFATTURAZIONE, DATACREAZIONE, DATAINVIO, PDF, MAIL) VALUES (@p0, 15, NOW(), NOW(), @p1, 'albergo@example.test')", cliente, pdf)
        Libreria_Impostazioni._VG_MAIL_MITTENTE_FATTURAZIONE_AUTOMATICA = "negozio@example.test"
        Libreria_Impostazioni._VG_SMTP_FATTURAZIONE_AUTOMATICA = "127.0.0.1"
        Libreria_Impostazioni._VG_CRED_USER_FATTURAZIONE_AUTOMATICA = "negozio"
        Libreria_Impostazioni._VG_CRED_PWD_FATTURAZIONE_AUTOMATICA = "segreta"
        Using smtp As New PeerSmtp(), f As New A186_FatturazioneAutomatica(Nothing, Nothing, 0, 0)
            f.Show()
            Dim clienti = Campo(Of ComboBox)(f, "_cmbDenominazioneCliente")
            ' Raises DropDown, then picks the entry starting "Albergo Sole " plus the customer's
            ' digits. For example, CLF123456789 gives "123456789".
            Dim scegli = Sub()
                             GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(clienti, {EventArgs.Empty})
                             clienti.SelectedIndex = clienti.Items.Cast(Of String)().ToList().FindIndex(Function(c) c.StartsWith("Albergo Sole " & cliente.Substring(3)))
                         End Sub
            scegli()
            Campo(Of TextBox)(f, "_txtDayFatturazione").Text = "15"
            Campo(Of TextBox)(f, "_txt_PDF").Text = Path.GetTempPath()
            Campo(Of TextBox)(f, "_txt_mail").Text = "albergo@example.test"
            ' Saves the schedule. The next line checks its day in FATTURAZIONE_AUTOMATICA.
            Banco.Clic(f, "_bn_inserisci")
            Assert.Equal(15, CInt(DocumentiTests.Valore("SELECT DAYFATTURAZIONE FROM FATTURAZIONE_AUTOMATICA WHERE CODCLIENTE = @p0", cliente)))

            ' Picking the customer again reloads the stored schedule, so the day shows 15.
            scegli()
            Assert.Equal("15", Campo(Of TextBox)(f, "_txtDayFatturazione").Text)
            Dim storico = Campo(Of DataGridView)(f, "_dgv_riepilogo")
            ' Row 0 of the history grid is the row inserted before the form opened.
            Dim cella = storico.GetCellDisplayRectangle(storico.Columns("dayFatturazione").Index, 0, False)
            ' OnMouseDoubleClick is protected, so it is invoked by reflection with a two-click
            ' event inside that cell.
            GetType(Control).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(storico,
                {New MouseEventArgs(MouseButtons.Left, 2, cella.X + 2, cella.Y + 2, 0)})
            Assert.True(smtp.Ricevuti.Any(Function(m) m.Contains("RCPT TO:<albergo@example.test>")), storico.Rows.Count & ": " & String.Join(" | ", Banco.Messaggi))
            ' Two history rows: the one inserted above and the one the resend added.
            Assert.Equal(2L, CLng(DocumentiTests.Valore("SELECT COUNT(*) FROM FATTURAZIONE_AUTOMATICA_STORICO WHERE CODCLIENTE = @p0", cliente)))
        End Using
        File.Delete(pdf)
    End Sub

    ''' <summary>A186: a customer's stored fixed billing day and its tick are shown as stored, also when the customer shown before used the N-days mode.</summary>
    <Fact>
    Public Sub ProgrammazioneAGiornoFisso_CaricataDopoUnaAGiorniN()
        Banco.Prepara()
        Dim n As Long = Now.Ticks Mod 1000000000L
        For Each c In {"A", "B"}
            Banco.Sql("INSERT INTO CLIENTI (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", "CG" & c & n, "Albergo " & c & n)
        Next
        ' Customer A uses the N-days columns. Customer B has a fixed day, 15, with its tick set.
        Banco.Sql("INSERT INTO FATTURAZIONE_AUTOMATICA (CODCLIENTE, NGGDAFATTURARE, DAYNGFATTURAZIONECOMPRESO, NGDAYFATTURAZIONE) VALUES (@p0, 10, 1, 5)", "CGA" & n)
        Banco.Sql("INSERT INTO FATTURAZIONE_AUTOMATICA (CODCLIENTE, DAYFATTURAZIONE, DAYFATTURAZIONECOMPRESO) VALUES (@p0, 15, 1)", "CGB" & n)
        Using f As New A186_FatturazioneAutomatica(Nothing, Nothing, 0, 0)
            f.Show()
            Dim clienti = Campo(Of ComboBox)(f, "_cmbDenominazioneCliente")
            GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(clienti, {EventArgs.Empty})
            ' A is picked first, then B. The fields must show B's stored values, not values left
            ' over from A's mode.
            For Each c In {"A", "B"}
                clienti.SelectedIndex = clienti.Items.Cast(Of String)().ToList().FindIndex(Function(x) x.StartsWith("Albergo " & c & n))
            Next
            Assert.Equal("15", Campo(Of TextBox)(f, "_txtDayFatturazione").Text)
            Assert.True(Campo(Of CheckBox)(f, "_chkDayCompreso").Checked)
        End Using
        Banco.Sql("DELETE FROM FATTURAZIONE_AUTOMATICA WHERE CODCLIENTE IN (@p0, @p1)", "CGA" & n, "CGB" & n)
    End Sub

    ''' <summary>
    ''' A customer scheduled in A186 (tile H07) for today's day is invoiced on schedule by the main
    ''' window's timer, as the shipped settings start it (its two minutes shortened, the daily hour
    ''' now): invoice, PDF mailed, the day's check written back to the settings.
    ''' </summary>
    <Fact>
    Public Sub FatturazioneAutomatica_ProgrammataInA186_ParteDalTimer()
        Dim w As A010_Principale = Sala.Principale()
        Dim ddt() As String = Nothing
        Dim cliente As String = ClienteConDueDdt(ddt)
        Dim cartella As String = Path.Combine(Path.GetTempPath(), "fatt-timer-" & cliente) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(cartella)
        Libreria_Impostazioni._VG_MAIL_MITTENTE_FATTURAZIONE_AUTOMATICA = "negozio@example.test"
        Libreria_Impostazioni._VG_SMTP_FATTURAZIONE_AUTOMATICA = "127.0.0.1"
        ' The daily hour is set to the current hour, so the timer's pass falls within this test.
        Libreria_Impostazioni._VG_ORA_FATTURAZIONE_AUTOMATICA = Now.Hour
        ' The timer writes the check date into the settings file, so the file's bytes are restored
        ' in Finally.
        Dim impostazioni = File.ReadAllBytes(Libreria_Impostazioni._VG_fileConfigurazione)
        Try
            Using smtp As New PeerSmtp()
                Sala.Tessera(w, "H07")
                Dim f = Campo(Of A186_FatturazioneAutomatica)(w, "_formFatturazioneAutomatica")
                Dim clienti = Campo(Of ComboBox)(f, "_cmbDenominazioneCliente")
                GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(clienti, {EventArgs.Empty})
                clienti.SelectedIndex = clienti.Items.Cast(Of String)().ToList().FindIndex(Function(c) c.StartsWith("Albergo Sole " & cliente.Substring(3)))
                ' Today's day of the month makes the customer due on this pass.
                Campo(Of TextBox)(f, "_txtDayFatturazione").Text = Today.Day.ToString()
                Campo(Of CheckBox)(f, "_chkDayCompreso").Checked = True
                Campo(Of TextBox)(f, "_txt_PDF").Text = cartella
                Campo(Of TextBox)(f, "_txt_mail").Text = "albergo@example.test"
                Banco.Clic(f, "_bn_inserisci")
                f.Close()
                ' Shortening the timer's interval makes its pass run within the wait below.
                Campo(Of Timer)(w, "_timerFatturazione").Interval = 100
                Sala.Attendi(Function() smtp.Ricevuti.Any(Function(m) m.Contains("RCPT TO:<albergo@example.test>")))
                Assert.NotEqual("", Convert.ToString(DocumentiTests.Valore("SELECT CODFATTURA FROM DOCUMENTI_EMESSI WHERE CODICE = @p0", ddt(1))))
                Assert.Single(Directory.GetFiles(cartella))
                ' The check date is written in yyyy-MM-dd form into the FatturazioneAutomatica
                ' element's dataUltimoControllo attribute.
                Assert.Equal(Today.ToString("yyyy-MM-dd"), GestioneXml.GetValoreXML(Libreria_Impostazioni._VG_fileConfigurazione, "//FatturazioneAutomatica/@dataUltimoControllo"))
            End Using
        Finally
            File.WriteAllBytes(Libreria_Impostazioni._VG_fileConfigurazione, impostazioni)
            w.Dispose()
            Directory.Delete(cartella, True)
        End Try
    End Sub

    ''' <summary>A scheduled customer with none of the three invoicing days set is skipped: the timer still ends its pass and writes the day's check.</summary>
    <Fact>
    Public Sub FatturazioneAutomatica_ClienteSenzaGiorno_IlTimerFinisceIlGiro()
        Dim w As A010_Principale = Sala.Principale()
        Dim cliente As String = "CLE" & Now.Ticks Mod 1000000000L
        ' The row sets only the customer code, leaving every invoicing-day column unset.
        Banco.Sql("INSERT INTO FATTURAZIONE_AUTOMATICA (CODCLIENTE) VALUES (@p0)", cliente)
        Libreria_Impostazioni._VG_ORA_FATTURAZIONE_AUTOMATICA = Now.Hour
        Dim impostazioni = File.ReadAllBytes(Libreria_Impostazioni._VG_fileConfigurazione)
        Try
            Campo(Of Timer)(w, "_timerFatturazione").Interval = 100
            Dim controllo = Function() GestioneXml.GetValoreXML(Libreria_Impostazioni._VG_fileConfigurazione, "//FatturazioneAutomatica/@dataUltimoControllo")
            ' The check date is written only if the pass reaches its end, so a pass that stops on
            ' this customer would keep the wait from succeeding.
            Sala.Attendi(Function() controllo() = Today.ToString("yyyy-MM-dd"))
            Assert.Equal(Today.ToString("yyyy-MM-dd"), controllo())
        Finally
            File.WriteAllBytes(Libreria_Impostazioni._VG_fileConfigurazione, impostazioni)
            w.Dispose()
            Banco.Sql("DELETE FROM FATTURAZIONE_AUTOMATICA WHERE CODCLIENTE = @p0", cliente)
        End Try
    End Sub

    ''' <summary>A customer's partial sales certificates of the period become one issued certificate (detailed and simplified print).</summary>
    <Fact>
    Public Sub AttestatoDiVendita_RaccoglieGliAttestatiParziali()
        Banco.Prepara()
        DocumentiTests.ChiudiAnteprime()
        ' Each array holds the print radio button, the report folder and two expected texts. In
        ' the simplified print, 20 units × 1,22 gives 24,4.
        For Each stampa In {New String() {"_rbDettagliata", "ATTESTATI_VENDITA_DETTAGLIATI", "SP_READ_ATTESTATO_VENDITA_DETTAGLIATO \(2 rows\)", "SP_READ_ATTESTATO_VENDITA_GENERALE \(2 rows\)"},
                            New String() {"_rbSemplificata", "ATTESTATI_VENDITA_SEMPLIFICATI", "SP_READ_ATTESTATO_VENDITA_SEMPLIFICATO \(1 rows\)", "Acqua minerale | PZ | 1,22 | 20 | 24,4"}}
            Dim parziali() As String = Nothing
            ' The two partial certificates are inserted with TIPO ATTESTATO instead of DDT.
            Dim cliente As String = ClienteConDueDdt(parziali, "ATTESTATO")
            Using f As A131_FatturazioneDifferita = Differita(cliente)
                Campo(Of RadioButton)(f, "_rbAttestati").Checked = True
                Campo(Of RadioButton)(f, stampa(0)).Checked = True
                Banco.Clic(f, "_bnQuery")
                Assert.Equal(2, CType(Campo(Of DataGrid)(f, "_gridDdt").DataSource, DataTable).Rows.Count)
                Banco.Clic(f, "_bnRegistra")
            End Using
            ' A partial certificate points through CODFATTURA to the issued one.
            Dim emesso As String = CStr(DocumentiTests.Valore("SELECT CODFATTURA FROM DOCUMENTI_EMESSI WHERE CODICE = @p0", parziali(1)))
            Assert.Equal("ATTESTATO_EMESSO", CStr(DocumentiTests.Valore("SELECT TIPO FROM DOCUMENTI_EMESSI WHERE CODICE = @p0", emesso)))
            Dim numero As Integer = CInt(DocumentiTests.Valore("SELECT NUMERO FROM DOCUMENTI_EMESSI WHERE CODICE = @p0", emesso))
            Dim pdf As String = Path.Combine(Environment.CurrentDirectory, "..", "..", "Reports", "Effettivi", stampa(1), numero & "_" & Today.ToString("ddMMyyyy") & ".pdf")
            Dim testo As String = Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(pdf))
            File.Delete(pdf)
            Assert.Contains(stampa(2), testo)
            Assert.Contains(stampa(3), testo)
        Next
    End Sub

    ''' <summary>A local SMTP peer (port 25) that keeps each session it receives.</summary>
    Friend Class PeerSmtp
        Implements IDisposable
        ''' <summary>
        ''' Listens on the loopback address, port 25. Start fails if that port is already taken.
        ''' </summary>
        Private ReadOnly _ascolto As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 25)
        ''' <summary>
        ''' Holds one string per session, containing every command and data line received. The
        ''' listener thread appends under a SyncLock on the list itself.
        ''' </summary>
        Friend ReadOnly Ricevuti As New List(Of String)

        Friend Sub New()
            _ascolto.Start()
            ' A background thread does not keep the test process alive after the tests end.
            Dim t As New Threading.Thread(AddressOf Servi) With {.IsBackground = True}
            t.Start()
        End Sub

        Private Sub Servi()
            Try
                While True
                    ' Sessions are served one at a time. Replies end with CRLF, as SMTP requires,
                    ' and AutoFlush sends each reply at once.
                    Using cl = _ascolto.AcceptTcpClient(), s = cl.GetStream(), r As New StreamReader(s), w As New StreamWriter(s) With {.AutoFlush = True, .NewLine = vbCrLf}
                        Dim posta As New StringBuilder
                        ' The client waits for the 220 greeting before sending its first command.
                        w.WriteLine("220 localhost")
                        Do
                            Dim riga = r.ReadLine()
                            ' Nothing means the client closed the connection, which ends the
                            ' session.
                            If riga Is Nothing Then Exit Do
                            posta.AppendLine(riga)
                            Dim cmd = riga.ToUpperInvariant()
                            ' After DATA every line up to a lone "." is kept as the message, then
                            ' 250 accepts it.
                            If cmd = "DATA" Then
                                w.WriteLine("354 go on")
                                Do
                                    riga = r.ReadLine()
                                    If riga Is Nothing OrElse riga = "." Then Exit Do
                                    posta.AppendLine(riga)
                                Loop
                                w.WriteLine("250 accepted")
                            ElseIf cmd = "QUIT" Then
                                w.WriteLine("221 bye")
                                Exit Do
                            Else
                                ' Every other command, such as MAIL FROM or RCPT TO, is answered
                                ' 250.
                                w.WriteLine("250 ok")
                            End If
                        Loop
                        SyncLock Ricevuti
                            ' The whole session is kept, commands included, which is why tests can
                            ' search it for RCPT TO.
                            Ricevuti.Add(posta.ToString())
                        End SyncLock
                    End Using
                End While
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Stop closes the listener, so a waiting AcceptTcpClient throws and the thread ends in the
        ''' empty Catch.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            _ascolto.Stop()
        End Sub
    End Class
End Class
