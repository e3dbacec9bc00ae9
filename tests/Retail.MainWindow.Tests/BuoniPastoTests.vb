Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>Meal-voucher invoicing per issuer and period (A132 from the main window's tile H05, the bar module on; A133 for the vouchers left out).</summary>
Public Class BuoniPastoTests

    <Fact>
    Public Sub FatturaAllEmittente_PrendeIBuoniDelPeriodo()
        Dim w As A010_Principale = Sala.Principale()
        ' GUARDIAN's module bit from a key: 2 bar
        Dim moduli = GetType(GUARDIAN).GetField("_Moduli", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic)
        ' The bar bit is ORed into the saved mask so that tile H05 opens A132. The saved value is
        ' written back once the forms are closed.
        Dim prima = CLng(moduli.GetValue(Nothing))
        moduli.SetValue(Nothing, prima Or 2L)
        ' Ticks modulo 10^9 give a number of up to 9 digits, which makes the issuer and receipt
        ' codes new on each run.
        Dim n As Long = Now.Ticks Mod 1000000000L
        Dim emittente As String = "EBP" & n
        Banco.Sql("INSERT INTO EMITTENTIBUONIPASTO (CODICE, DENOMINAZIONE) VALUES (@p0, 'Ticket Sud')", emittente)
        ' Two receipts for the issuer: four vouchers of 5.29 and two of 7.00.
        For Each b In {New Object() {"0SBA" & n, 5.29, 4}, New Object() {"0SBB" & n, 7.0, 2}}
            Banco.Sql("INSERT INTO SCONTRINI (CODICE, DATA, IDCONTO) VALUES (@p0, NOW(), 0)", b(0))
            Banco.Sql("INSERT INTO SCONTRINI_BUONIPASTO (CODSCONTRINO, CODEMITTENTE, TAGLIO, QTA) VALUES (@p0, @p1, @p2, @p3)", b(0), emittente, b(1), b(2))
        Next
        Sala.Tessera(w, "H05")
        ' Using disposes the invoicing form before the main window is disposed and the module mask
        ' restored.
        Using f As A132_FatturazioneBuoniPasto = Campo(Of A132_FatturazioneBuoniPasto)(w, "_formFatturazioneBuoniPasto")
            f.Emettitore = New Values.EmittenteBuoniPasto With {.codice = emittente, .denominazione = "Ticket Sud", .codfisc = "TCKSUD80A01H501X", .piva = "01234567890",
                                                                .Sconto = "0", .Maggiorazione = "0", .AliqSconto = "0", .AliqMaggiorazione = "0"}
            Banco.Clic(f, "_bnQuery")
            Dim griglia = Campo(Of DataGrid)(f, "_gridBuoni")
            Assert.Equal(2, CType(griglia.DataSource, DataTable).Rows.Count)
            ' one of the sale's four 5.29 vouchers left out in A133, opened from the grid row
            Sala.Dialogo = Sub(d)
                               Campo(Of TextBox)(d, "_txtBuoniEsclusi").Text = "1"
                               Campo(Of TextBox)(d, "_txtBuoniDaFatturare").Text = "3"
                               Banco.Clic(d, "_bnConferma")
                           End Sub
            ' A left mouse-down 2 pixels inside the first cell opens A133 for that row. The dialog
            ' handler set above answers it by excluding 1 of the 4 vouchers and billing 3.
            Dim cella = griglia.GetCellBounds(0, 0)
            GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(griglia,
                {New MouseEventArgs(MouseButtons.Left, 1, cella.X + 2, cella.Y + 2, 0)})
            Banco.Clic(f, "_bnRegistra")
            ' the printed invoice: its rows, the issuer's header and the totals
            Dim viewer = Campo(Of ReportViewer)(f, "_frmViewer")
            Dim stampa = Campo(Of MIVODORDataSet)(viewer, "_dsMivoDor").SP_READ_FOR_FATTURAZIONE_BUONIPASTO
            ' The rows are 5.29 × 3 = 15.87 and 7 × 2 = 14; the excluded voucher is not counted.
            Assert.Equal({"5,29x3=15,87", "7x2=14"}, stampa.Rows.Cast(Of DataRow)().Select(Function(r) r("TAGLIO").ToString() & "x" & r("QTATAGLIO").ToString() & "=" & r("TOTRIGO").ToString()))
            Dim testo = String.Join(vbLf, CType(Banco.Esegui(Campo(Of Object)(viewer, "_report"), "RenderLines"), List(Of String)))
            Assert.Contains("DestinatarioR1 = Ticket Sud", testo)
            Assert.Contains("DestinatarioR3 = C.F.: TCKSUD80A01H501X", testo)
            Assert.Contains("DestinatarioR4 = P.IVA: 01234567890", testo)
            ' 27,15 + 2,72 = 29,87, the sum of the rows, and 27.15 × 10% = 2.715, which shows as
            ' 2,72.
            Assert.Contains("Imponibile = 27,15", testo)
            Assert.Contains("Iva10 = 2,72", testo)
            Assert.Contains("Totale = 29,87", testo)
        End Using
        w.Dispose()
        moduli.SetValue(Nothing, prima)
        Dim fattura As String = CStr(DocumentiTests.Valore("SELECT CODICE FROM DOCUMENTI_EMESSI WHERE TIPO = 'FATTURA' AND CODCLIENTE = @p0", emittente))
        ' If no invoice was stored, the recorded messages become the failure text.
        Assert.False(String.IsNullOrEmpty(fattura), String.Join(" | ", Banco.Messaggi))
        ' Both voucher rows are linked to the invoice, and the billed quantities sum to 5.29 × 3 +
        ' 7 × 2 = 29.87.
        Assert.Equal(2L, CLng(DocumentiTests.Valore("SELECT COUNT(*) FROM SCONTRINI_BUONIPASTO WHERE CODEMITTENTE = @p0 AND CODFATTURA = @p1", emittente, fattura)))
        Assert.Equal(29.87, CDbl(DocumentiTests.Valore("SELECT SUM(TAGLIO * QTADAFATTURARE) FROM FATTUREEMESSE_BUONIPASTO WHERE CODFATTURA = @p0", fattura)), 2)
    End Sub
End Class
