Imports System.IO
Imports System.Text
Imports ElriTor
Imports Xunit

''' <summary>Report job: the U88 licence form that Documentistica prints reaches its exported PDF.</summary>
Public Class ReportViewerTests

    <Fact>
    Public Sub U88Patentino_EsportaIlPdf()
        Banco.Prepara()
        ' as A130_Documentistica.StampaReportU88PATENTINO builds it
        Dim dati As New Values.DatiReportU88_PATENTINO
        dati.numeroU88 = CStr(Now.Ticks Mod 1000000L)
        ' The document date appears in the exported file name as ddMMyyyy after the number, giving
        ' the path checked below.
        dati.dataU88 = New Date(2026, 3, 5).ToString()
        dati.totaleQuantita = "" : dati.totaleImportoLordo = "" : dati.importoNetto = "" : dati.importoComplessivo = "" : dati.daziDoganali = ""
        ' The string form of the summed decimal follows the current culture's decimal separator.
        dati.aggi = (1.5D + 2.25D).ToString()
        dati.cliente = "Tabaccheria Verdi" : dati.cognome = "Verdi" : dati.comune = "Roma" : dati.via = "Via Po 3"
        dati.nrivendita = AppParameters.Nrivendita : dati.comuneRivendita = AppParameters.Comune : dati.viarivendita = AppParameters.ProprietarioIndirizzo
        dati.codicePostazione = AppParameters.Postazione : dati.codiceOperatore = Libreria_Impostazioni._VG_UTENTE_codice
        ' The PDF is expected two levels above the working directory, under the U88 folder, named
        ' after the document number and date.
        Dim pdf As String = Path.Combine(Environment.CurrentDirectory, "..", "..", "Reports", "Effettivi", "U88_PATENTINO", dati.numeroU88 & "_05032026.pdf")
        Try
            Using v As New ReportViewer(Values.Report.U88_PATENTINO, Values.Applicativo.Retail)
                v.DatiU88PATENTINO = dati
                v.caricaForm()
            End Using
            Assert.True(File.Exists(pdf), String.Join(" | ", Banco.Messaggi))
            ' Code page 28591 maps each byte to one character, so the PDF's raw bytes can be
            ' searched as text.
            Dim testo As String = Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(pdf))
            Assert.Contains("Report: U88_PATENTINO", testo)
            Assert.Contains("cliente = Tabaccheria Verdi", testo)
        Finally
            ' The PDF is deleted in Finally; File.Delete does nothing when the file does not
            ' exist.
            File.Delete(pdf)
        End Try
    End Sub

    ''' <summary>A sale certificate exports under its own number and date, so the next one does not overwrite it.</summary>
    <Fact>
    Public Sub AttestatoVendita_EsportaColNumeroEDataDelDocumento()
        Banco.Prepara()
        Dim numero As String = CStr(Now.Ticks Mod 1000000L)
        ' The same folder would be reused by every sale certificate, so the number and date in the
        ' name are what keep one export from overwriting another.
        Dim pdf As String = Path.Combine(Environment.CurrentDirectory, "..", "..", "Reports", "Effettivi", "Reports", numero & "_05032026.pdf")
        Try
            Using v As New ReportViewer(Values.Report.AttestatoVendita_Semplificato, Values.Applicativo.Retail)
                ' The report file is loaded into the viewer's private report document before
                ' export, which ExportReport needs.
                Campo(Of CrystalDecisions.CrystalReports.Engine.ReportDocument)(v, "_report").Load("StampaAttestatoVenditaSemplificato.rpt")
                v.NumeroDocumento = numero
                v.DataDocumento = New Date(2026, 3, 5).ToString()
                v.ExportReport()
            End Using
            Assert.True(File.Exists(pdf))
        Finally
            File.Delete(pdf)
        End Try
    End Sub
End Class
