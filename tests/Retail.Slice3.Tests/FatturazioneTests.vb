Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>Deferred invoicing (A131, as A010 opens it for H03) of a customer's DDTs.</summary>
Public Class FatturazioneTests

    ''' <summary>A customer and two DDTs of today, each closed by the till on a sale of that customer.</summary>
    Friend Shared Function ClienteConDueDdt(ByRef ddt() As String) As String
        Dim n As Long = Now.Ticks Mod 1000000000L
        Dim cliente As String = "CLF" & n
        Banco.Sql("INSERT INTO CLIENTI (CODICE, DENOMINAZIONE, VIA) VALUES (@p0, @p1, 'Via Po 2')", cliente, "Albergo Sole " & n)
        Banco.Sql("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, ALIQUOTAIVA) VALUES (@p0, 'Acqua minerale', 22)", "AFA" & n)
        ddt = {"DDA" & n, "DDB" & n}
        For i As Integer = 0 To 1
            Banco.Sql("INSERT INTO DOCUMENTI_EMESSI (CODICE, TIPO, CODAZIENDA, NUMERO, DATA) VALUES (@p0, 'DDT', @p1, @p2, NOW())", ddt(i), AppParameters.Azienda, 900 + i)
            Banco.Sql("INSERT INTO SCONTRINI (CODICE, DATA, IDCONTO, CODDOCUMENTO, CODCLIENTE, TOTALE) VALUES (@p0, NOW(), 0, @p1, @p2, 12.2)", "S" & ddt(i), ddt(i), cliente)
            Banco.Sql("INSERT INTO RIGHESCONTRINI (CODSCONTRINO, CODARTICOLO, DESCRIZIONE, QUANTITA, PREZZOUNITARIO, IMPORTO) VALUES (@p0, @p1, 'Acqua minerale', 10, 1.22, 12.2)", "S" & ddt(i), "AFA" & n)
        Next
        Return cliente
    End Function

    Private Shared Function Differita(ByVal cliente As String) As A131_FatturazioneDifferita
        Dim f As New A131_FatturazioneDifferita(Nothing, Nothing, 0, 0)
        f.Show()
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
            Assert.Equal(2, CType(Campo(Of DataGrid)(f, "_gridDdt").DataSource, DataTable).Rows.Count)
            Campo(Of RadioButton)(f, "_rbSemplificata").Checked = True
            Banco.Clic(f, "_bnRegistra")
        End Using
        Dim fattura As String = CStr(DocumentiTests.Valore("SELECT CODFATTURA FROM DOCUMENTI_EMESSI WHERE CODICE = @p0", ddt(0)))
        Assert.False(String.IsNullOrEmpty(fattura), String.Join(" | ", Banco.Messaggi))
        Assert.Equal(fattura, CStr(DocumentiTests.Valore("SELECT CODFATTURA FROM DOCUMENTI_EMESSI WHERE CODICE = @p0", ddt(1))))
        Assert.Equal(cliente, CStr(DocumentiTests.Valore("SELECT CODCLIENTE FROM DOCUMENTI_EMESSI WHERE CODICE = @p0 AND TIPO = 'FATTURA'", fattura)))
        Dim numero As Integer = CInt(DocumentiTests.Valore("SELECT NUMERO FROM DOCUMENTI_EMESSI WHERE CODICE = @p0", fattura))
        Dim pdf As String = Path.Combine(Environment.CurrentDirectory, "..", "..", "Reports", "Effettivi", "FATTURE_DIFFERITE_SEMPLIFICATE", numero & "_" & Today.ToString("ddMMyyyy") & ".pdf")
        Dim testo As String = Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(pdf))
        File.Delete(pdf)
        ' the two DDTs' water summed on one line
        Assert.Contains("RPT_FATTURASEMPLIFICATA \(1 rows\)", testo)
        Assert.Contains("| Acqua minerale | 20", testo)
        Assert.Contains("| 24.40 | 22", testo)
    End Sub

    <Fact>
    Public Sub FatturaDifferitaSenzaCliente_NonRegistraNiente()
        Banco.Prepara()
        Dim prima As Object = DocumentiTests.Valore("SELECT COUNT(*) FROM DOCUMENTI_EMESSI WHERE TIPO = 'FATTURA'")
        Using f As New A131_FatturazioneDifferita(Nothing, Nothing, 0, 0)
            f.Show()
            Banco.Clic(f, "_bnQuery")
            Banco.Clic(f, "_bnRegistra")
            Assert.Null(Campo(Of DataGrid)(f, "_gridDdt").DataSource)
        End Using
        Assert.Equal(prima, DocumentiTests.Valore("SELECT COUNT(*) FROM DOCUMENTI_EMESSI WHERE TIPO = 'FATTURA'"))
    End Sub
End Class
