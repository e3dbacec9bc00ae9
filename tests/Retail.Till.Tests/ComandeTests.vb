Imports System.IO
Imports ElriTor
Imports Xunit

''' <summary>Kitchen order tickets from the till, and a line deleted after it went to the kitchen:
''' the kitchen is told and the line is recorded among the deleted products.</summary>
Public Class ComandeTests
    Inherits Banco

    <Fact>
    Public Sub Comanda_Stampata_RigaCancellataPoi_MessaggioInCucinaEProdottoAnnullato()
        Esegui("UPDATE ARTICOLI SET CODCATEGORIA = 'TILLCAT' WHERE CODICE = 'TILLT01'")
        Esegui("DELETE FROM REGISTRATORI_CATEGORIE WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)
        Esegui("INSERT INTO REGISTRATORI_CATEGORIE (TIPO, CODPOSTAZIONE, NOMEPORTA, CODCATEGORIA) VALUES ('COMANDE', @p, 'COM1', 'TILLCAT')", "@p", AppParameters.Postazione)
        Try
            Digita(" TILLT01")
            Tocca("_btnStampaComande_Timer")                ' the order goes to the kitchen
            Dim giornale = Function() String.Join("", Directory.GetFiles(Stampante).Select(Function(x) File.ReadAllText(x)))
            Assert.Contains("ACQUA", giornale())
            Assert.Equal(1D, CDec(Esegui("SELECT QUANTITACOMANDA FROM CONTISCONTRINO WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)))
            Premi("_pbp_T11_Timer")                         ' then the line is deleted
            Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
            Assert.Contains("PROD. RIMOSSO", giornale())
            Assert.Equal("TILLT01 1", CStr(Esegui("SELECT CONCAT(CODARTICOLO, ' ', CAST(QUANTITA AS SIGNED)) FROM PRODOTTIANNULLATI WHERE CODPOSTAZIONE = @p ORDER BY ID DESC LIMIT 1", "@p", AppParameters.Postazione)))
        Finally
            Esegui("DELETE FROM REGISTRATORI_CATEGORIE WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)
        End Try
    End Sub
End Class
