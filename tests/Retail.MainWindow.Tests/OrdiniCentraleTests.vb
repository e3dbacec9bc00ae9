Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>
''' A187 (A010 H04 in multi-company mode): an order received from the central company listed,
''' an article scanned into it and its fulfilled quantity typed (an unknown barcode is refused), then
''' its DDT issued: the printed rows, the receipt behind it, stock down.
''' </summary>
Public Class OrdiniCentraleTests

    <Fact>
    Public Sub OrdineDallaCentrale_LetturaEQuantitaEvasa()
        Banco.Prepara()
        Dim n As Long = Now.Ticks Mod 100000000000L
        Dim cliente = "CENTRALE " & n
        Banco.Sql("INSERT INTO CLIENTI (CODICE, DENOMINAZIONE) VALUES (@p0, @p1)", "CC" & n, cliente)
        For Each a In {"A", "B"}
            Banco.Sql("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODEBARCODE, PREZZOVENDITA, GIACENZA) VALUES (@p0, @p1, @p2, 2, 10)", "1C" & a & n, "SPEDITO " & a, "87" & a & n)
        Next
        Banco.Sql("INSERT INTO ORDINIRICEVUTI (CODICE, KEYAZ, PROGID, NUMORDINE, DATAORDINE, CODCLIENTE) VALUES (@p0, '001', 0, 87, @p1, @p2)", "R" & n, Now, "CC" & n)
        Banco.Sql("INSERT INTO DETTAGLIO_ORDINIRICEVUTI (CODORDINE, CODARTICOLO, QTA) VALUES (@p0, @p1, 4)", "R" & n, "1CA" & n)
        Using f As New A187_MultiAzOrdiniRicevuti(Nothing, Nothing, 0D, 0D)
            f.Show()
            Dim ordini = Campo(Of ComboBox)(f, "_cmb_ListaOrdini")
            Banco.Esegui(f, "_cmb_ListaOrdini_DropDown", ordini, EventArgs.Empty)
            ordini.SelectedIndex = ordini.Items.Cast(Of String).ToList().FindIndex(Function(x) x.Contains(cliente))
            Dim griglia = Campo(Of DataGridView)(f, "_dgv_lista")
            Assert.Equal(1, griglia.RowCount)
            Dim barcode = Campo(Of TextBox)(f, "_txt_barcode")
            For Each letto In {"999", "87B" & n}
                barcode.Text = letto
                Banco.Esegui(f, "_txtBarcode_KeyDown", barcode, New KeyEventArgs(Keys.Enter))
            Next
            ' The scanned line is open on its fulfilled quantity: the user types it.
            griglia.EditingControl.Text = "2"
            Banco.Esegui(f, "EditingControl_KeyUP", griglia.EditingControl, New KeyEventArgs(Keys.D2))
            griglia.EndEdit()
            Assert.Equal({"Prodotto NON presente nell'anagrafica!"}, Banco.Messaggi)
            ' the DDT of what was fulfilled: previewed, confirmed, its receipt registered
            Dim pdf As String = Nothing
            Banco.Dialoghi.Enqueue(Sub(v)
                                       pdf = CType(v, ReportViewer).GetDiskFileName() & ".pdf"
                                       v.Close()
                                   End Sub)
            Banco.Clic(f, "_bn_stampa_Evasi")
            Dim stampato As String = Text.Encoding.GetEncoding(28591).GetString(IO.File.ReadAllBytes(pdf))
            IO.File.Delete(pdf)
            ' its rows are the order's lines shipped now, not a till bill's
            Assert.Contains("SP_GET_DDT_EMESSI \(1 rows\)", stampato)
            Assert.Contains("1CB" & n & " | SPEDITO B | 2 | PZ | 2 | 0 | 4 |", stampato)
            Assert.Equal("Vuoi Inserire il DDT visualizzato? ", Banco.Messaggi.Last())
        End Using
        Dim ddt = Banco.Tabella("SELECT d.TIPO, s.TOTALE FROM SCONTRINI s JOIN DOCUMENTI_EMESSI d ON d.CODICE = s.CODDOCUMENTO WHERE s.CODCLIENTE = @p0", "CC" & n)
        Assert.Equal({"DDT 4"}, ddt.Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & CDbl(r(1))))
        Assert.Equal(8.0, CDbl(Banco.Tabella("SELECT GIACENZA FROM ARTICOLI WHERE CODICE = @p0", "1CB" & n).Rows(0)(0)))
        Dim righe = Banco.Tabella("SELECT CODARTICOLO, QTA, QTAEVASA, QTAULTEVASIONE FROM DETTAGLIO_ORDINIRICEVUTI WHERE CODORDINE = @p0 ORDER BY CODARTICOLO", "R" & n)
        Assert.Equal({"4/0/0", "0/2/0"}, righe.Rows.Cast(Of DataRow).Select(Function(r) r(1) & "/" & r(2) & "/" & r(3)))
    End Sub

    ''' <summary>A barcode typed (or scanned) key by key: the keys before Enter leave what is already in the box.</summary>
    <Fact>
    Public Sub Barcode_TastiPrimaDiInvio_TengonoIlTesto()
        Banco.Prepara()
        Using f As New A187_MultiAzOrdiniRicevuti(Nothing, Nothing, 0D, 0D)
            f.Show()
            Dim barcode = Campo(Of TextBox)(f, "_txt_barcode")
            barcode.Text = "80"
            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(barcode, {New KeyEventArgs(Keys.D1)})
            Assert.Equal("80", barcode.Text)
        End Using
    End Sub
End Class
