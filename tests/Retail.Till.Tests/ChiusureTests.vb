Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>Ways the till closes a bill besides the plain receipt.</summary>
Public Class ChiusureTests
    Inherits Banco

    ''' <summary>A tap on the total switches the station to the secondary store (no fiscal document):
    ''' the bill closed there is recorded as a secondary receipt, only the drawer opens, and the station
    ''' switches back.</summary>
    <Fact>
    Public Sub Secondaria_TotaleToccato_ScontrinoSecondarioSenzaDocumentoFiscale()
        Esegui("DELETE FROM INFOSEC_STATO WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)
        Chiama(Campo(Of Control)(Cassa, "_txtTotale"), "OnClick", EventArgs.Empty)
        Assert.True(GestioneDBSecondario.getAttachState(AppParameters.Postazione))
        Digita(" TILLT01")
        Tocca("_btnChiudiConto")
        Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
        Dim codice = UltimoScontrino()
        Assert.Equal("2.5 1", CStr(Esegui("SELECT CONCAT(CAST(TOTALE AS DOUBLE), ' ', SECONDARIA) FROM SCONTRINI WHERE CODICE = @c", "@c", codice)))
        Assert.Equal("1029;1", Ricevuta().Trim())                  ' the drawer opened, nothing sold on the fiscal printer
        Assert.False(GestioneDBSecondario.getAttachState(AppParameters.Postazione))
    End Sub
End Class
