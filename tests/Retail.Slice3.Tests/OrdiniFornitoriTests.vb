Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>A110 supplier orders (A010 H02) and the search criteria of A111 (A117).</summary>
Public Class OrdiniFornitoriTests

    ''' <summary>A111's Ricerca: Z010, whose search asks A117 for company and day.</summary>
    <Fact>
    Public Sub RicercaOrdiniRicevuti_PerAziendaEData()
        Banco.Prepara()
        Dim n As Long = Now.Ticks Mod 1000000000000L
        Banco.Sql("DELETE FROM ORDINIRICEVUTI WHERE CODAZIENDA = 'Z17'")
        Banco.Sql("DELETE FROM AZIENDE WHERE CODICE = 'Z17'")
        Banco.Sql("INSERT INTO AZIENDE (CODICE, DENOMINAZIONE) VALUES ('Z17', @p0)", "FILIALE " & n)
        Banco.Sql("INSERT INTO ORDINIRICEVUTI (CODICE, KEYAZ, PROGID, NUMORDINE, CODAZIENDA, DATAORDINE) VALUES (@p0, 'Z17', 1, 41, 'Z17', @p1)", "R" & n, Now)
        Dim griglia As DataGridView = Nothing
        Dim righe As Integer = -1
        Banco.Dialoghi.Enqueue(Sub(z)
                                   ' The search is clicked once this tick is over, so that A117's dialog is answered too.
                                   Banco.Dialoghi.Enqueue(Sub(d)
                                                              Dim a = Application.OpenForms.OfType(Of A117_OrdiniRicevutiDatiRicerca)().Single()
                                                              Campo(Of ComboBox)(a, "_cmbAzienda").Text = "FILIALE " & n
                                                              Banco.Clic(a, "_bnConfirm")
                                                          End Sub)
                                   z.BeginInvoke(Sub()
                                                     Banco.Clic(z, "_bnQuery")
                                                     righe = CType(Campo(Of Object)(z, "_gridData").DataSource, DataTable).Rows.Count
                                                     z.Close()
                                                 End Sub)
                               End Sub)
        Using f As New A111_OrdiniRicevuti(Nothing, Nothing, 0, 0)
            f.Show()
            Banco.Clic(f, "_bnRicerca")
        End Using
        Assert.Empty(Banco.Messaggi)
        Assert.Equal(1, righe)
    End Sub
End Class
