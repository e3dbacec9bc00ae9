Imports ElriTor
Imports Xunit

''' <summary>The reseller (not-for-resale) edition closes at most 100 receipts a day at the till.</summary>
Public Class EdizioneTests
    Inherits Banco

    <Fact>
    Public Sub NotForResale_OltreCentoScontriniDelGiorno_ChiusuraRifiutata()
        ' The edition is saved first so the Finally block can restore it for the other tests.
        Dim prima = GUARDIAN._Versione
        ' 101 receipts dated now put the day over the 100 limit; the '!TILLNFR' prefix lets the
        ' Finally block delete them with LIKE.
        Esegui("INSERT INTO SCONTRINI (CODICE, DATA, IDCONTO) SELECT CONCAT('!TILLNFR', seq), NOW(), 0 FROM seq_1_to_101")
        Try
            GUARDIAN._Versione = GUARDIAN.Versioni.NOTFORRESALE
            Digita(" TILLT01")
            Tocca("_btnChiudiConto")
        Finally
            GUARDIAN._Versione = prima
            Esegui("DELETE FROM SCONTRINI WHERE CODICE LIKE '!TILLNFR%'")
        End Try
        Assert.Equal({"Superato limite Numero scontrini giornalieri per versione Rivenditori"}, Messaggi.ToArray())
        ' The refused close leaves the bill's line in place.
        Assert.Equal(1, Righe.Rows.Count)                   ' the bill stays open
    End Sub
End Class
