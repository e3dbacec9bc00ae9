Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>Statistic prints (A091, main-form tile I02) filling ReportViewer's typed tables.</summary>
Public Class StatisticheTests

    ''' <summary>
    ''' Three receipt lines aren't needed here: two receipts of 2 and 3 pieces at 1.22 each, plus a
    ''' stock of 7, yield the sold quantity, the sold value, the net price and the stock value the
    ''' report rows must show.
    ''' </summary>
    <Fact>
    Public Sub VenditeNelPeriodo_SommaLeVenditeDiOgniArticoloEGiacenze()
        ' Clears the recorded messages and windows and restarts Banco's timer, so every assertion
        ' below sees only what this test produces.
        Banco.Prepara()
        ' Tick-based suffix that makes every code this run inserts unique, so the Single lookups
        ' below match only this run's rows and never rows left by earlier runs.
        Dim n As Long = Now.Ticks Mod 1000000000L
        ' Article at 1.22 with 22% VAT and 7 in stock; 7 × 1.22 = 8.54 is the stock value checked
        ' at the end.
        Banco.Sql("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, ALIQUOTAIVA, GIACENZA, PREZZOVENDITA) VALUES (@p0, 'Penne biro', 22, 7, 1.22)", "AST" & n)
        For i As Integer = 0 To 1
            ' Receipt codes differ by the loop index before n, for example "0SST0" & n and "0SST1"
            ' & n, so the two receipts never collide.
            Banco.Sql("INSERT INTO SCONTRINI (CODICE, DATA, IDCONTO) VALUES (@p0, NOW(), 0)", "0SST" & i & n)
            ' For i = 0 the line is 2 pieces for 2.44, and for i = 1 it is 3 pieces for 3.66; the
            ' sums are 5 pieces and 6.1.
            Banco.Sql("INSERT INTO RIGHESCONTRINI (CODSCONTRINO, CODARTICOLO, DESCRIZIONE, QUANTITA, PREZZOUNITARIO, IMPORTO) VALUES (@p0, @p1, 'Penne biro', @p2, 1.22, @p3)",
                      "0SST" & i & n, "AST" & n, i + 2, (i + 2) * 1.22)
        Next
        Using f As New A091_StampeStatistiche(Nothing, Nothing, 0, 0)
            ' Shown before any click so the form's controls exist and its handlers can run as they
            ' would for a user.
            f.Show()
            Campo(Of RadioButton)(f, "_rbVendite").Checked = True
            ' Runs the chosen print; the form keeps the viewer it opened in frmViewer, which is
            ' read next.
            Banco.Clic(f, "_bnEsegui")
            ' Using disposes the viewer before the second print, so that print opens a new one.
            Using v As ReportViewer = Campo(Of ReportViewer)(f, "frmViewer")
                ' Single throws if the article's row is missing or appears twice, so this also
                ' checks that the two receipts were merged into one row.
                Dim riga = Campo(Of MIVODORDataSet)(v, "_dsMivoDor").SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.Rows.Cast(Of DataRow)().Single(Function(r) CStr(r("CODICE PRODOTTO")) = "AST" & n)
                Assert.Equal(5.0, CDbl(riga("QTAVENDUTA")))
                ' The last argument is the number of decimal places compared, which absorbs
                ' floating rounding of 2.44 + 3.66.
                Assert.Equal(6.1, CDbl(riga("PREZZO QUANTITA")), 2)
                ' Net price is the gross price without VAT: 1.22 / 1.22 = 1.00.
                Assert.Equal(1.0, CDbl(riga("PREZZO NETTO")), 2)
            End Using
            ' The same form now prints the stock, reusing the rows inserted above.
            Campo(Of RadioButton)(f, "_rbGiacenze").Checked = True
            Banco.Clic(f, "_bnEsegui")
            Using v As ReportViewer = Campo(Of ReportViewer)(f, "frmViewer")
                Dim riga = Campo(Of MIVODORDataSet)(v, "_dsMivoDor").SP_READ_GIACENZE.Rows.Cast(Of DataRow)().Single(Function(r) CStr(r("CODICE PRODOTTO")) = "AST" & n)
                ' Stock comes straight from GIACENZA; nothing sold here lowers it.
                Assert.Equal(7.0, CDbl(riga("GIAC_SINGOLI")))
                Assert.Equal(8.54, CDbl(riga("PRZ_VEN_LORDOXQTA")), 2)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The sector filter, picked through the search A091's button opens: the sales and the stock
    ''' list only the articles whose group belongs to that sector.
    ''' </summary>
    <Fact>
    Public Sub FiltroSettore_SoloGliArticoliDelSettore()
        Banco.Prepara()
        Dim n As Long = Now.Ticks Mod 1000000000L
        ' Two sectors, each with its own group, article and one-piece sale, so the filter has a
        ' row both to keep and to drop.
        For Each s In {"A", "B"}
            Banco.Sql("INSERT INTO SETTORI (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", "SS" & s & n, "Settore " & s & n)
            Banco.Sql("INSERT INTO GRUPPI (CODICE, DENOMINAZIONE, CODSETTORE) VALUES (@p0, 'Cartoleria', @p1)", "GS" & s & n, "SS" & s & n)
            Banco.Sql("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, ALIQUOTAIVA, GIACENZA, CODGRUPPO) VALUES (@p0, 'Quaderno', 22, 4, @p1)", "AS" & s & n, "GS" & s & n)
            Banco.Sql("INSERT INTO SCONTRINI (CODICE, DATA, IDCONTO) VALUES (@p0, NOW(), 0)", "0SS" & s & n)
            Banco.Sql("INSERT INTO RIGHESCONTRINI (CODSCONTRINO, CODARTICOLO, DESCRIZIONE, QUANTITA, PREZZOUNITARIO, IMPORTO) VALUES (@p0, @p1, 'Quaderno', 1, 2, 2)", "0SS" & s & n, "AS" & s & n)
        Next
        Using f As New A091_StampeStatistiche(Nothing, Nothing, 0, 0)
            f.Show()
            ' The queued action gets the sector search dialog once it opens; BeginInvoke runs the
            ' steps from that dialog's message loop rather than inside the code that queued it.
            Banco.Dialoghi.Enqueue(Sub(z) z.BeginInvoke(New Action(Sub()
                                                                     Try
                                                                         ' Runs the dialog's query so the grid holds the
                                                                         ' sectors.
                                                                         Banco.Clic(z, "_bnQuery")
                                                                         Dim g = Campo(Of DataGrid)(z, "_gridData")
                                                                         Dim t = CType(g.DataSource, DataTable)
                                                                         ' Looks up sector A's row in the grid's table, takes
                                                                         ' its index and gets the bounds of that row's first
                                                                         ' cell.
                                                                         Dim r = g.GetCellBounds(t.Rows.IndexOf(t.Select("CODICE = 'SSA" & n & "'")(0)), 0)
                                                                         ' A left click two pixels inside the cell's left
                                                                         ' edge at half its height, given straight to the
                                                                         ' grid's MouseDown handler to pick sector A.
                                                                         Banco.Esegui(z, "_gridData_MouseDown", g, New MouseEventArgs(MouseButtons.Left, 1, r.X + 2, r.Y + r.Height \ 2, 0))
                                                                     Finally
                                                                         ' Closes the dialog if the pick didn't close it or a
                                                                         ' step threw, so the Show call that opened it can
                                                                         ' return.
                                                                         If z.Visible Then z.Close()
                                                                     End Try
                                                                 End Sub)))
            Banco.Clic(f, "_bnSettore")
            ' The picked sector's name, not its code, is what the form shows.
            Assert.Equal("Settore A" & n, Campo(Of TextBox)(f, "_txtSettore").Text)
            For Each rb In {"_rbVendite", "_rbGiacenze"}
                Campo(Of RadioButton)(f, rb).Checked = True
                Banco.Clic(f, "_bnEsegui")
                Using v As ReportViewer = Campo(Of ReportViewer)(f, "frmViewer")
                    Dim ds = Campo(Of MIVODORDataSet)(v, "_dsMivoDor")
                    ' The cast gives both branches of If the common type DataTable.
                    Dim righe = If(rb = "_rbVendite", CType(ds.SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE, DataTable), ds.SP_READ_GIACENZE)
                    ' The exact sequence must be sector A's single article; sector B's article,
                    ' although it was sold and stocked, must not appear.
                    Assert.Equal({"ASA" & n}, righe.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("CODICE PRODOTTO"))))
                End Using
            Next
        End Using
    End Sub

    <Fact>
    Public Sub PeriodoRovesciato_NonApreLaStampa()
        Banco.Prepara()
        Using f As New A091_StampeStatistiche(Nothing, Nothing, 0, 0)
            f.Show()
            ' Start date one day after the end date.
            Campo(Of DateTimePicker)(f, "_dtpDal").Value = Today.AddDays(1)
            Campo(Of DateTimePicker)(f, "_dtpAl").Value = Today
            Banco.Clic(f, "_bnEsegui")
            ' The reversed range stops the print before any viewer is created, so frmViewer stays
            ' empty.
            Assert.Null(Campo(Of ReportViewer)(f, "frmViewer"))
            Assert.Contains("La data iniziale segue la data finale.", Banco.Messaggi)
        End Using
    End Sub

    ''' <summary>A084 (card labels): the chosen number of labels for each card of the customers in the name range.</summary>
    <Fact>
    Public Sub EtichetteFidelity_UnaPerCopiaDiOgniCarta()
        Banco.Prepara()
        Dim n As Long = Now.Ticks Mod 1000000000L
        ' The "ZZ" prefix plus n makes a name that only this customer's range below can match.
        Banco.Sql("INSERT INTO CLIENTI (CODICE, DENOMINAZIONE, NOME, COGNOME) VALUES (@p0, @p1, 'Mario', 'Bianchi')", "CFE" & n, "ZZ Bianchi " & n)
        Banco.Sql("INSERT INTO FIDELITY (CODICE, BARCODE, IDTIPOLOGIA) VALUES (@p0, @p1, 2)", "FID" & n, "BC" & n)
        ' Links the card to the customer; the labels are found through this link.
        Banco.Sql("INSERT INTO FIDELITY_CLIENTI (CODCLIENTE, CODFIDELITY) VALUES (@p0, @p1)", "CFE" & n, "FID" & n)
        Using f As New A084_StampaCards(Nothing, Nothing, 0, 0)
            f.Show()
            ' Start and end of the name range are the same name, so the range holds only this
            ' customer.
            Campo(Of TextBox)(f, "_txtDalCliente").Text = "ZZ Bianchi " & n
            Campo(Of TextBox)(f, "_txtAlCliente").Text = "ZZ Bianchi " & n
            Campo(Of ComboBox)(f, "_cmbTipoFidelity").SelectedIndex = 0
            ' One click on _bnPiu; the assertion below expects two labels for the single card.
            Banco.Clic(f, "_bnPiu")
            Banco.Clic(f, "_bnEsegui")
            ' This form's viewer isn't reached through a field, so it is taken from the open
            ' forms, and Single requires exactly one.
            Using v As ReportViewer = Application.OpenForms.OfType(Of ReportViewer)().Single()
                Dim etichette = Campo(Of MIVODORDataSet)(v, "_dsMivoDor").SP_REPORT_STAMPA_FIDELITY
                Assert.Equal({"BC" & n, "BC" & n}, etichette.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("BARCODE"))))
                ' The surname comes from the customer row, not from the card.
                Assert.Equal("Bianchi", CStr(etichette.Rows(0)("COGNOME")))
            End Using
        End Using
    End Sub

    ''' <summary>A083's fidelity statistics (reports 43 and 44, opened as A083 opens them): a card's purchases and movements.</summary>
    <Fact>
    Public Sub StatisticheFidelity_AcquistiEMovimentiDellaCarta()
        Banco.Prepara()
        Dim n As Long = Now.Ticks Mod 1000000000L
        ' Fingerprint id from n, always in 1 to 100000 and never zero; for example, n = 123456789
        ' gives 56789 + 1 = 56790.
        Dim impronta As Integer = CInt(n Mod 100000) + 1
        Banco.Sql("INSERT INTO FIDELITY (CODICE, BARCODE, IMPRONTABIOMETRICA, VALORECORRENTE) VALUES (@p0, @p1, @p2, 20)", "FST" & n, "BF" & n, CStr(impronta))
        Banco.Sql("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, ALIQUOTAIVA) VALUES (@p0, 'Gelato', 10)", "AFS" & n)
        Banco.Sql("INSERT INTO SCONTRINI (CODICE, DATA, IDCONTO, TOTALE) VALUES (@p0, NOW(), 0, 4.4)", "0SF" & n)
        Banco.Sql("INSERT INTO RIGHESCONTRINI (CODSCONTRINO, CODARTICOLO, DESCRIZIONE, QUANTITA, PREZZOUNITARIO, IMPORTO) VALUES (@p0, @p1, 'Gelato', 2, 2.2, 4.4)", "0SF" & n, "AFS" & n)
        ' A top-up of 25, which leaves 25 on the card.
        Banco.Sql("INSERT INTO MOVIMENTI_FIDELITY (CODFIDELITY, DATAMOVIMENTO, VARIAZIONE, VALOREDOPO) VALUES (@p0, NOW(), 25, 25)", "FST" & n)
        ' A spend of 5 tied to the receipt, bringing the card from 25 to 20, its VALORECORRENTE.
        Banco.Sql("INSERT INTO MOVIMENTI_FIDELITY (CODFIDELITY, DATAMOVIMENTO, VARIAZIONE, VALOREDOPO, CODSCONTRINO) VALUES (@p0, NOW(), -5, 20, @p1)", "FST" & n, "0SF" & n)
        For Each report In {43, 44}
            ' The loop value is converted to the report enum, just as A083 passes it.
            Using v As New ReportViewer(CType(report, Values.Report), Values.Applicativo.Retail)
                v.Azienda = ""
                ' The period runs from 1990 to a minute from now, so rows dated NOW() fall inside
                ' it.
                v.DataInizioVendita = New Date(1990, 1, 1)
                v.DataFineVendita = Now.AddMinutes(1)
                v.codCliente = ""
                v.codFidelity = "FST" & n
                v.idImpronta = impronta
                ' The viewer is made visible before its dataset is read, and the tables are
                ' checked straight after.
                v.Visible = True
                Dim ds = Campo(Of MIVODORDataSet)(v, "_dsMivoDor")
                If report = 43 Then
                    ' The card's purchases are the receipt total of 4.4.
                    Assert.Equal(4.4D, CDec(ds.SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE.Rows(0)("TOTALEACQUISTI")))
                    ' The values are formatted with the current culture, so the expected "4,4"
                    ' assumes a comma decimal separator.
                    Assert.Equal("Gelato 2 4,4", String.Join(" ", ds.SP_STAT_VENDITE_WITH_FIDELITY.Rows.Cast(Of DataRow)().Select(Function(r) $"{r("DESCRIZIONE")} {r("QTAVENDUTA")} {r("PREZZO QUANTITA")}")))
                Else
                    ' The previous value is VALOREDOPO minus VARIAZIONE: 25 − 25 = 0 for the
                    ' top-up and 20 − (−5) = 25 for the spend, in that order.
                    Assert.Equal({"RICARICA 0 25", "SCARICO 25 -5"}, ds.SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE.Rows.Cast(Of DataRow)().Select(Function(r) $"{r("DESCRIZIONE")} {r("VALOREPRECEDENTE")} {r("VARIAZIONE")}"))
                End If
            End Using
        Next
    End Sub
End Class
