Imports System.IO
Imports LibreriaRegistratori
Imports Xunit

''' <summary>
''' The jobs Retail runs through Plancia, each on a device table of one or two rows, against the
''' device stand-ins: spool folders (with the spool consumer where the driver waits for it), the
''' serial peer on a pseudo-terminal, the system printers of the winspool/CUPS stand-ins and the
''' native CeFdll stand-in.
''' </summary>
Public Class PlanciaTests

    ''' <summary>
    ''' Root of the system printers' spool: WINSTUB_SPOOL when it is set, otherwise /tmp/winspool.
    ''' Each printer is a folder under it and each job is a file in that folder.
    ''' </summary>
    Private Shared ReadOnly Spool As String = If(Environment.GetEnvironmentVariable("WINSTUB_SPOOL"), "/tmp/winspool")

    ''' <summary>
    ''' Installs a printer that no earlier run can have used, by creating its spool folder. The name
    ''' is "Test-" plus the first 8 of the 32 hex digits of a new GUID.
    ''' </summary>
    Private Shared Function NuovaStampante() As String
        Dim nome As String = "Test-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Directory.CreateDirectory(Path.Combine(Spool, nome))
        Return nome
    End Function

    ''' <summary>
    ''' Lists the jobs a printer has received, matched by extension in its own folder only: "ps" for
    ''' a drawn page, "prn" for a raw text job.
    ''' </summary>
    Private Shared Function Lavori(ByVal stampante As String, ByVal estensione As String) As String()
        Return Directory.GetFiles(Path.Combine(Spool, stampante), "*." & estensione)
    End Function

    <Fact>
    Public Sub Controllo_FermaAlPrimoDispositivoInErrore_ETestoDelCodice()
        Dim t As DataTable = NuovaTabella()
        Riga(t, "OLIVETTI PRT 100F", 1, CartellaTemporanea())
        Riga(t, "CUSTOM KUBE F", 2, "")
        ' The code returned is the CUSTOM row's, not the OLIVETTI row's (which has a folder). Code
        ' 1 is what _DecodeERR turns into a text naming that register.
        Dim codice As Integer = Plancia._Controllo(t)
        Assert.Equal(1, codice)
        Assert.Contains("registratore di cassa CUSTOM", Plancia._DecodeERR(codice))

        Dim sistema As DataTable = NuovaTabella()
        ' A printer name built from a fresh GUID has no spool folder, so the check gives 1000. A
        ' printer made by NuovaStampante exists and gives 0.
        Riga(sistema, "STAMPANTE DI SISTEMA", 1, "StampanteAssente-" & Guid.NewGuid().ToString("N"))
        Assert.Equal(1000, Plancia._Controllo(sistema))
        Dim installata As DataTable = NuovaTabella()
        Riga(installata, "STAMPANTE DI SISTEMA CM", 1, NuovaStampante())
        Assert.Equal(0, Plancia._Controllo(installata))
    End Sub

    <Fact>
    Public Sub Controllo_RchSwingConFileNonPrelevato_TestoDelDriverSwing()
        Dim cartella As String = CartellaTemporanea()
        ' The file path is joined by plain concatenation, so CartellaTemporanea's folder must end
        ' in a separator. A receipt file left there, not yet taken, is what the SWING check
        ' reports.
        File.WriteAllText(cartella & "Scontrino_001.txt", "=K")
        Dim t As DataTable = NuovaTabella()
        Riga(t, "RCH SWING", 1, cartella)
        Dim codice As Integer = Plancia._Controllo(t)
        ' Only the decoded text is checked, not the code's value.
        Assert.Contains("SWING", Plancia._DecodeERR(codice))
    End Sub

    <Fact>
    Public Sub Scontrino_DuePorte_OgniScontrinoChiusoConLaPropriaVariazione()
        Dim cassa As String = CartellaTemporanea()
        Dim banco As String = CartellaTemporanea()
        Dim t As DataTable = NuovaTabella()
        ' Rows are listed with port 2 before port 1, and each port has its own folder. The -1
        ' variation takes Pizza's 10 to a total of 9.
        Riga(t, "OLIVETTI PRT 100F", 2, cassa, "1Pizza", 10D, variazioneSuTotale:=-1D, totale:=9D, contanti:=10D)
        Riga(t, "OLIVETTI PRT 100F", 1, banco, "1Birra", 4D, totale:=4D, contanti:=4D)
        Assert.Equal(0, Plancia._Scontrino(t, "", "", Nothing, "", 0))

        Dim scontrinoCassa As String = File.ReadAllText(cassa & "Scontrino_1.txt")
        Dim scontrinoBanco As String = File.ReadAllText(banco & "Scontrino_1.txt")
        Assert.Contains("Pizza", scontrinoCassa)
        ' The variation record follows 1028 on the next line of the port-2 receipt only. The Birra
        ' receipt has no 1025 line, so a variation does not spread to another port's receipt.
        Assert.Contains("1028;" & Environment.NewLine & "1025;2;1;;1", scontrinoCassa)
        Assert.Contains("Birra", scontrinoBanco)
        Assert.DoesNotContain("1025;", scontrinoBanco)
    End Sub

    <Fact>
    Public Sub NonFiscale_SuStampanteSeriale_InviaRigheETotale()
        ' Each serial test uses its own port number, 41 to 44, so the peers do not share a
        ' pseudo-terminal. Ferma in Finally stops the peer even when an assertion fails.
        Dim periferica As Process = PerifericaSeriale("echo", 41)
        Try
            Dim t As DataTable = NuovaTabella()
            Riga(t, "XONXOFF", 41, "3i", "1Panino", 3.5D, totale:=3.5D, contanti:=5D)
            Assert.Equal(0, Plancia._NonFiscale(t, False, 0))
            ' The 5 paid against a 3.50 total is printed as CONTANTE with 5,00 right-aligned in a
            ' fixed-width line. That same line is given to DatiRicevuti and checked below.
            Dim inviati As String = DatiRicevuti(41, "CONTANTE                    5,00")
            Assert.StartsWith("Kc", inviati)
            Assert.Contains("Panino", inviati)
            Assert.Contains("CONTANTE                    5,00", inviati)
        Finally
            Ferma(periferica)
        End Try
    End Sub

    <Fact>
    Public Sub Scontrino_SoloCassetto_AllaChiusuraApreIlCassetto()
        Dim cassetto As Process = PerifericaSeriale("echo", 44)
        Try
            Dim t As DataTable = NuovaTabella()
            Riga(t, "XONXOFF", 44, "Cassetto", "1Panino", 3.5D, totale:=3.5D, contanti:=5D)
            ' Equal, rather than Contains, checks that "a" plus Chr(7) is everything that reached
            ' the peer.
            Assert.Equal(0, Plancia._Scontrino(t, "", "", Nothing, "", 0))
            ' Every other command is dropped for the drawer-only model.
            Assert.Equal("a" & Chr(7), DatiRicevuti(44, "a" & Chr(7)))
        Finally
            Ferma(cassetto)
        End Try
    End Sub

    <Fact>
    Public Sub NonFiscale_EpsonFpMateConBuonoPasto_ContanteRicevutoEResto()
        Dim cartella As String = CartellaTemporanea()
        Dim t As DataTable = NuovaTabella()
        ' Riga returns the new row, so PAGTICKET is set on it in the same statement. A 10 voucher
        ' plus 5 cash against 12.50 leaves 10 + 5 - 12.50 = 2,50 change.
        Riga(t, "EPSON FPMATE", 1, cartella, "1Pranzo", 12.5D, totale:=12.5D, contanti:=5D)("PAGTICKET") = "10"
        Assert.Equal(0, Plancia._NonFiscale(t, False, 0))
        ' Single fails unless exactly one receipt file was written to the folder.
        Dim testo As String = File.ReadAllText(Directory.GetFiles(cartella, "Scontrino_*.txt").Single())
        ' " +" in the patterns allows any run of padding spaces between the label and the amount.
        Assert.Matches("CONTANTE +5,00", testo)
        Assert.Matches("RESTO +2,50", testo)
    End Sub

    <Fact>
    Public Sub Fattura_SuSpoolMicrelec_PrelevataConIDatiDelCliente()
        Dim cartella As String = CartellaTemporanea()
        ' The consumer takes files from the folder and logs them in journal.txt.
        Dim consumatore As Process = Avvia("stubs/spool/spoolconsumer", cartella)
        Try
            Dim t As DataTable = NuovaTabella()
            Riga(t, "MICRELEC EDIPOS", 1, cartella, "1Cena", 30D, totale:=30D, contanti:=30D)
            Assert.Equal(0, Plancia._Fattura(t, Nothing, "01234567890", "", "Rossi Srl", "Via Roma 1", "00100", 7, ""))
            ' A second invoice is accepted only once the spooler has taken the first file.
            Assert.Equal(0, Plancia._Fattura(t, Nothing, "01234567890", "", "Bianchi Spa", "Via Po 2", "10100", 8, ""))
            ' The second customer's name appearing in the journal means both invoices were taken.
            ' Each invoice is logged as a j/name/address/postcode record.
            Dim giornale As String = Attendi(cartella & "journal.txt", "Bianchi Spa")
            Assert.Contains("OPENFAT", giornale)
            Assert.Contains("j/Rossi Srl/Via Roma 1/00100", giornale)
            Assert.Contains("j/Bianchi Spa/Via Po 2/10100", giornale)
        Finally
            Ferma(consumatore)
        End Try
    End Sub

    <Fact>
    Public Sub StampaLibera_SuStampanteDiSistema_StampaUnaPagina()
        Dim stampante As String = NuovaStampante()
        Dim dispositivi As DataTable = NuovaTabella()
        Riga(dispositivi, "STAMPANTE DI SISTEMA", 1, stampante)
        Dim righe As New DataTable()
        righe.Columns.Add("RIGA", GetType(String))
        righe.Rows.Add("RAPPORTO X")
        righe.Rows.Add("§TOTALE 12,50")
        Assert.Equal(0, Plancia._StampaLibera(dispositivi, righe))
        ' Exactly one PostScript job is expected. It begins with the %!PS header and contains
        ' showpage, the operator that emits the page.
        Dim pagine() As String = Lavori(stampante, "ps")
        Assert.Single(pagine)
        Dim ps As String = File.ReadAllText(pagine(0))
        Assert.StartsWith("%!PS", ps)
        Assert.Contains("showpage", ps)
        ' The rows are drawn as text: the page embeds the receipt font.
        Assert.Contains("/FontName /DejaVuSansMono", ps)
    End Sub

    <Fact>
    Public Sub Prospetto_SuStampanteCm_RigheTotaleEQuotaACoperto()
        Dim stampante As String = NuovaStampante()
        Dim t As DataTable = NuovaTabella()
        ' Two COP rows at 2 and one Grigliata at 20 make the 24 total. With COP passed as the
        ' cover code, the two covers give 24 / 2 = 12 per cover.
        Riga(t, "STAMPANTE DI SISTEMA CM", 1, stampante, "1Coperto", 2D, totale:=24D, codiceArticolo:="COP")
        Riga(t, "STAMPANTE DI SISTEMA CM", 1, stampante, "1Coperto", 2D, totale:=24D, codiceArticolo:="COP")
        Riga(t, "STAMPANTE DI SISTEMA CM", 1, stampante, "1Grigliata", 20D, totale:=24D)
        Assert.Equal(0, Plancia._Prospetto(t, "TRATTORIA", "Grazie", "COP"))
        Dim stampati() As String = Lavori(stampante, "prn")
        Assert.Single(stampati)
        ' The CM printer's job is raw text in code page 1252, not a drawn page, so it is read with
        ' that encoding.
        Dim testo As String = File.ReadAllText(stampati(0), Text.Encoding.GetEncoding(1252))
        Assert.Contains("TRATTORIA", testo)
        Assert.Contains("Grigliata", testo)
        Assert.Contains("Tot. a coperto: 12", testo)
    End Sub

    <Fact>
    Public Sub Comanda_DueGruppi_UnaComandaPerGruppo()
        Dim stampante As String = NuovaStampante()
        Dim t As DataTable = NuovaTabella()
        Riga(t, "STAMPANTE DI SISTEMA CM", 1, stampante, "1Bruschetta", gruppo:=1)
        Riga(t, "STAMPANTE DI SISTEMA CM", 1, stampante, "2Tagliata", gruppo:=2)
        Assert.Equal(0, Plancia._Comanda(t, "TAVOLO 4", "Cameriere"))
        Dim comande As New List(Of String)
        For Each lavoro As String In Lavori(stampante, "prn")
            comande.Add(File.ReadAllText(lavoro, Text.Encoding.GetEncoding(1252)))
        Next
        ' Two groups give two jobs, and each dish appears only in its own group's ticket. The
        ' group-2 ticket carries "2. USCITA".
        Assert.Equal(2, comande.Count)
        Assert.Single(comande, Function(c) c.Contains("Bruschetta") And Not c.Contains("Tagliata"))
        Assert.Single(comande, Function(c) c.Contains("Tagliata") And c.Contains("2. USCITA"))
    End Sub

    <Fact>
    Public Sub Comando_CassettoRapportiEDisplay()
        Dim cartella As String = CartellaTemporanea()
        Dim consumatore As Process = Avvia("stubs/spool/spoolconsumer", cartella)
        Dim cassetto As Process = PerifericaSeriale("echo", 42)
        Dim display As Process = PerifericaSeriale("echo", 43)
        Try
            Dim registratore As DataTable = NuovaTabella()
            Riga(registratore, "XONXOFF", 42, "3i")
            Assert.Equal(0, Plancia._Comando(registratore, 1))
            Assert.Contains("a" & Chr(7), DatiRicevuti(42, "a" & Chr(7)))

            Dim ditron As DataTable = NuovaTabella()
            Riga(ditron, "DITRON ZIP", 1, cartella)
            ' Command 3 reaches the Ditron as a file that the consumer logs as REPORT. Once it is
            ' logged the check returns 0, so command 2 (logged as AZZGIO) is sent to a free
            ' device.
            Assert.Equal(0, Plancia._Comando(ditron, 3))
            Assert.Contains("REPORT", Attendi(cartella & "journal.txt", "REPORT"))
            Assert.Equal(0, Plancia._Controllo(ditron))
            Assert.Equal(0, Plancia._Comando(ditron, 2))
            Assert.Contains("AZZGIO", Attendi(cartella & "journal.txt", "AZZGIO"))

            Dim visore As DataTable = NuovaTabella()
            Riga(visore, "DISPLAY EPSON DM-D110", 43, "")
            ' Command 8 writes the two texts to the display. BENVENUTI has 9 characters and is
            ' padded with 11 spaces to 20 columns before CASSA 2.
            Assert.Equal(0, Plancia._Comando(visore, 8, "BENVENUTI", "CASSA 2"))
            Assert.Contains("BENVENUTI           CASSA 2", DatiRicevuti(43, "CASSA 2"))
        Finally
            Ferma(consumatore)
            Ferma(cassetto)
            Ferma(display)
        End Try
    End Sub

    <Fact>
    Public Sub ProssimoScontrino_DaEpsonFpMate_NumeroDelloSpooler()
        Dim cartella As String = CartellaTemporanea()
        Dim ingresso As String = cartella & "Input/"
        ' The consumer watches the Input subfolder, which is also the row's device path.
        Dim consumatore As Process = Avvia("stubs/spool/spoolconsumer", ingresso)
        Try
            Dim t As DataTable = NuovaTabella()
            Riga(t, "EPSON FPMATE", 1, ingresso)
            ' The receipt's return code is not asserted. The test waits until the journal logs
            ' printerFiscalReceipt, then expects the next receipt number back as the string "1".
            Plancia._Scontrino(t, "", "", Nothing, "", 0)
            Attendi(ingresso & "journal.txt", "printerFiscalReceipt")
            Assert.Equal("1", Plancia._NProssimoScontrino(t))
        Finally
            Ferma(consumatore)
        End Try
    End Sub

End Class
