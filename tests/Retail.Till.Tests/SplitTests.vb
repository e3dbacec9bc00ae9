Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>Split bill: a line moved from the bill to the split bill (A018), which is then closed.</summary>
Public Class SplitTests
    Inherits Banco

    <Fact>
    Public Sub SpostaUnaRiga_ContoSeparatoChiuso_LAltraRigaResta()
        Digita(" TILLT01")
        Digita(" TILLT02")
        Premi("_pbp_X07")
        Dim split = Campo(Of A018_SplitScontrino)(Principale, "A018_SplitScontrino1")
        Dim g As DataGridView = Campo(Of DataGridView)(split, "_gridDataNEW")
        Assert.Equal(2, g.Rows.Count)
        ' the operator taps the first line (the last sold, GIORNALE) of the bill in the split panel
        Dim cella = g.Rows(0).Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
        g.CurrentCell = cella
        Chiama(g, "OnCellMouseUp", New DataGridViewCellMouseEventArgs(cella.ColumnIndex, 0, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)))
        Assert.Equal(1, g.Rows.Count)
        Assert.Equal(1, Righe.Rows.Count)
        Digita("TOT")
        Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
        Dim codice = UltimoScontrino()
        Assert.Equal("TILLT02 1.2", CStr(Esegui("SELECT GROUP_CONCAT(CONCAT(CODARTICOLO, ' ', CAST(IMPORTO AS DOUBLE))) FROM RIGHESCONTRINI WHERE CODSCONTRINO = @c", "@c", codice)))
        Assert.Equal("TILLT01", CStr(Esegui("SELECT GROUP_CONCAT(CODARTICOLO) FROM CONTISCONTRINO WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)))
    End Sub
End Class
