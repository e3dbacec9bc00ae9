Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>Settings (A140), fast orders (A140 presets, A185 buttons) and the order reports of ReportViewer.</summary>
Public Class OrdiniImpostazioniTests

    <Fact>
    Public Sub Impostazioni_MostraIDatiDelFileInCuiSalva()
        Banco.Prepara()
        ' The expected company name is read from the same XML file the settings form saves to, so
        ' the test holds whatever value the file currently has.
        Dim atteso As String = GestioneXml.GetValoreXML("..\..\Configs\Impostazioni.xml", "//cliente/text()")
        ' Built and read without Show: the name field is expected to be filled while the form is
        ' being constructed.
        Using f As New A140_Impostazioni(Nothing, Nothing, 0, 0)
            Assert.Equal(atteso, Campo(Of TextBox)(f, "_txt_rag_soc").Text)
        End Using
    End Sub

    <Fact>
    Public Sub OrdineFastSalvatoInImpostazioni_DiventaUnPulsanteDiOrdiniFast()
        Banco.Prepara()
        ' Tick-based names keep each run's supplier and button apart from those left by earlier
        ' runs in the same database.
        Dim fornitore As String = "FORNITORE FAST " & Now.Ticks
        Dim pulsante As String = "P" & (Now.Ticks Mod 100000000L)
        Banco.Sql("INSERT INTO FORNITORI (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", "F" & (Now.Ticks Mod 1000000000000000L), fornitore)
        Using f As New A140_Impostazioni(Nothing, Nothing, 0, 0)
            ' The form is shown first, so its combos, text boxes and grid hold and bind values as
            ' they would for a user.
            f.Show()
            Campo(Of ComboBox)(f, "_cmb_fornitore").Text = fornitore
            Campo(Of ComboBox)(f, "_cmb_tiporiordino").Text = "PARAMETRICO"
            Campo(Of TextBox)(f, "_txt_nomePulsante").Text = pulsante
            ' Each of the four day and stock fields gets a positive number, which gives the preset
            ' complete parameters before it is inserted.
            For Each t In {"_txt_ggStatistica", "_txt_ggFabbisogno", "_txt_ggArrivo", "_txt_castelletto"}
                Campo(Of TextBox)(f, t).Text = "7"
            Next
            Banco.Clic(f, "_bn_inserisci")
            ' The saved preset has to appear as a row of the form's own grid, matched by its
            ' button name in the "pulsante" column.
            Assert.Contains(Campo(Of DataGridView)(f, "_dgv_ordini_fast").Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("pulsante").Value) = pulsante)
        End Using
        ' A second form, A185, is built afresh, so the new button can only come from the saved
        ' preset and not from A140's state.
        Using o As New A185_OrdiniFast(Nothing, Nothing, 0, 0)
            Assert.Contains(Banco.Tutti(o), Function(c) c.Text = pulsante)
        End Using
    End Sub

    ''' <summary>
    ''' An internal order to settle reaches the internal-orders-to-settle table of the typed DataSet:
    ''' EseguiProcedura's step selects it (with its grand total for the report), FillReport's step
    ''' reads it into its own table, and an external order to settle stays out of it.
    ''' </summary>
    <Fact>
    Public Sub ReportOrdiniInterniDaSaldare_RiempieLaTabellaDegliInterni()
        Banco.Prepara()
        Dim n As Long = Now.Ticks Mod 1000000000L
        ' Inserted only if missing, so repeated runs reuse one company Z99 instead of failing on a
        ' duplicate code.
        Banco.Sql("INSERT INTO AZIENDE (CODICE, DENOMINAZIONE) SELECT 'Z99', 'AZIENDA INTERNA' WHERE NOT EXISTS (SELECT 1 FROM AZIENDE WHERE CODICE = 'Z99')")
        Banco.Sql("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODARTFORNITORE) VALUES (@p0, 'ARTICOLO INTERNO', 'AI1')", "AI" & n)
        For Each tipo In {"I", "E"}
            ' Two orders are made with the same data, internal ("I", with the company name) and
            ' external ("E", without it), so only that field decides which report table each one
            ' reaches.
            Banco.Sql("INSERT INTO ORDINI (CODICE, KEYAZ, PROGID, NUMEROORDINE, DATACREAZIONE, DENOMINAZIONEFORNITORE, DENAZIENDAORDINT, STATO) " &
                      "VALUES (@p0, '001', 0, @p1, @p2, 'ESTERNO', @p3, 2)", tipo & n, n Mod 100000, Now, If(tipo = "I", "AZIENDA INTERNA", ""))
            Banco.Sql("INSERT INTO VOCIINORDINE (CODICE, CODORDINE, CODARTICOLO, UDM, PREZZO) VALUES (@p0, @p1, @p2, 'PZ', 2.5)", "V" & tipo & n, tipo & n, "AI" & n)
            ' Each ID gets a different parity, even for the internal order and odd for the
            ' external one; for example, n mod 1e8 = 12 gives 24 and 25, so the two rows never
            ' collide.
            Banco.Sql("INSERT INTO VOCIINORDINE_CLIENTI (ID, CODICE, CODVOCE, QUANTITA) VALUES (@p0, @p1, @p2, 4)", (n Mod 100000000) * 2 + If(tipo = "I", 0, 1), "C" & tipo & n, "V" & tipo & n)
        Next
        Using rv As New ReportViewer(Values.Report.PreGetOrdiniInterniDaSaldare)
            Dim report = Campo(Of CrystalDecisions.CrystalReports.Engine.ReportDocument)(rv, "_report")
            report.Load("Ordini_interni_da_saldare.rpt")
            Banco.Imposta(rv, "_azienda", "Z99")
            Banco.Imposta(rv, "_dataInizioVenditaArticoli", Today)
            Banco.Imposta(rv, "_dataFineVenditaArticoli", Today)
            Dim errore As Short = 0
            ' The error code goes in an array, so a by-reference parameter can hand its final
            ' value back in argomenti(0); zero means the procedure succeeded.
            Dim argomenti As Object() = {errore}
            Banco.Esegui(rv, "ExecSpPreGetOrdiniInterniDaSaldare", argomenti)
            Assert.Equal(0S, CShort(argomenti(0)))
            ' The pre-step must run before FillReport, which reads what that step selected into
            ' the report's table.
            Banco.Imposta(rv, "_reportToView", Values.Report.Ordine_Interno_DA_Saldare)
            Banco.Esegui(rv, "FillReport")
            Dim ds = Campo(Of MIVODORDataSet)(rv, "_dsMivoDor")
            ' The line total is quantity times price, 4 × 2.5 = 10, formatted as the string
            ' "10.00".
            Assert.Contains(ds.SP_READ_ORDINI_INTERNI_DA_SALDARE.Rows.Cast(Of DataRow)(), Function(r) CStr(r("PRODOTTO")) = "ARTICOLO INTERNO" AndAlso CStr(r("TOTALE_RIGA")) = "10.00")
            Assert.Equal(0, ds.SP_READ_ORDINI_ESTERNI_DA_SALDARE.Rows.Count)
        End Using
    End Sub
End Class
