Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>Statistic prints (A091, main-form tile I02) filling ReportViewer's typed tables.</summary>
Public Class StatisticheTests

    <Fact>
    Public Sub VenditeNelPeriodo_SommaLeVenditeDiOgniArticoloEGiacenze()
        Banco.Prepara()
        Dim n As Long = Now.Ticks Mod 1000000000L
        Banco.Sql("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, ALIQUOTAIVA, GIACENZA, PREZZOVENDITA) VALUES (@p0, 'Penne biro', 22, 7, 1.22)", "AST" & n)
        For i As Integer = 0 To 1
            Banco.Sql("INSERT INTO SCONTRINI (CODICE, DATA, IDCONTO) VALUES (@p0, NOW(), 0)", "SST" & i & n)
            Banco.Sql("INSERT INTO RIGHESCONTRINI (CODSCONTRINO, CODARTICOLO, DESCRIZIONE, QUANTITA, PREZZOUNITARIO, IMPORTO) VALUES (@p0, @p1, 'Penne biro', @p2, 1.22, @p3)",
                      "SST" & i & n, "AST" & n, i + 2, (i + 2) * 1.22)
        Next
        Using f As New A091_StampeStatistiche(Nothing, Nothing, 0, 0)
            f.Show()
            Campo(Of RadioButton)(f, "_rbVendite").Checked = True
            Banco.Clic(f, "_bnEsegui")
            Using v As ReportViewer = Campo(Of ReportViewer)(f, "frmViewer")
                Dim riga = Campo(Of MIVODORDataSet)(v, "_dsMivoDor").SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.Rows.Cast(Of DataRow)().Single(Function(r) CStr(r("CODICE PRODOTTO")) = "AST" & n)
                Assert.Equal(5.0, CDbl(riga("QTAVENDUTA")))
                Assert.Equal(6.1, CDbl(riga("PREZZO QUANTITA")), 2)
                Assert.Equal(1.0, CDbl(riga("PREZZO NETTO")), 2)
            End Using
            Campo(Of RadioButton)(f, "_rbGiacenze").Checked = True
            Banco.Clic(f, "_bnEsegui")
            Using v As ReportViewer = Campo(Of ReportViewer)(f, "frmViewer")
                Dim riga = Campo(Of MIVODORDataSet)(v, "_dsMivoDor").SP_READ_GIACENZE.Rows.Cast(Of DataRow)().Single(Function(r) CStr(r("CODICE PRODOTTO")) = "AST" & n)
                Assert.Equal(7.0, CDbl(riga("GIAC_SINGOLI")))
                Assert.Equal(8.54, CDbl(riga("PRZ_VEN_LORDOXQTA")), 2)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub PeriodoRovesciato_NonApreLaStampa()
        Banco.Prepara()
        Using f As New A091_StampeStatistiche(Nothing, Nothing, 0, 0)
            f.Show()
            Campo(Of DateTimePicker)(f, "_dtpDal").Value = Today.AddDays(1)
            Campo(Of DateTimePicker)(f, "_dtpAl").Value = Today
            Banco.Clic(f, "_bnEsegui")
            Assert.Null(Campo(Of ReportViewer)(f, "frmViewer"))
            Assert.Contains("La data iniziale segue la data finale.", Banco.Messaggi)
        End Using
    End Sub
End Class
