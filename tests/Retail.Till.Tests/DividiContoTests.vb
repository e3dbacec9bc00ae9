Imports System.Reflection
Imports ElriTor
Imports System.Windows.Forms
Imports Xunit

''' <summary>Split bill A018 from the main window's X07: a row moved onto the split bill is paid
''' there; moving the last row empties the bill and brings every split row back to it.</summary>
Public Class DividiContoTests
    Inherits Sportello

    Private Shared Sub ClicRiga(ByVal split As A018_SplitScontrino)
        Dim griglia = Campo(Of DataGridView)(split, "_gridDataNEW")
        griglia.CurrentCell = griglia.Rows(0).Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
        GetType(DataGridView).GetMethod("OnCellMouseUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(griglia,
            {New DataGridViewCellMouseEventArgs(griglia.CurrentCell.ColumnIndex, 0, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))})
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub DividiConto_UnaRigaPagataSulContoDiviso_LUltimaRigaRiportaTutto()
        Prepara()
        Dim p = AppParameters.Postazione
        Using timer As New Timer With {.Interval = 50}
            Dim principale = Avvia(timer)
            Try
                Digita(principale, " REG0000000000001")
                Digita(principale, " REG0000000000002")
                Dim cassa = Campo(Of A012_Scontrino)(principale, "A012_Scontrino1")
                Dim conto = cassa.idContoAttuale
                Clic(principale, "_pbp_X07")
                Dim split = Campo(Of A018_SplitScontrino)(principale, "A018_SplitScontrino1")
                Assert.True(split.Visible)
                ClicRiga(split)
                Assert.Equal("5000 1RAVIOLI", CStr(Esegui("SELECT GROUP_CONCAT(CONCAT(IDCONTO, ' ', DESCRIZIONE)) FROM CONTISCONTRINO WHERE CODPOSTAZIONE = @p AND IDCONTO = 5000", "@p", p)))
                Assert.Equal(1, Campo(Of DataTable)(cassa, "_tbScontrino").Rows.Count)
                Digita(principale, "TOT")
                Assert.Equal(7.5D, CDec(Esegui("SELECT TOTALE FROM SCONTRINI WHERE CODICE = (SELECT CODICE FROM SCONTRINI ORDER BY DATA DESC, CODICE DESC LIMIT 1)")))
                ' the last row of the bill: the bill is empty, the split rows come back, split mode ends
                ClicRiga(split)
                Assert.False(split.Visible)
                Assert.Equal(conto, cassa.idContoAttuale)
                Assert.Equal("1LASAGNE", CStr(Esegui("SELECT GROUP_CONCAT(DESCRIZIONE) FROM CONTISCONTRINO WHERE CODPOSTAZIONE = @p AND IDCONTO = @c", "@p", p, "@c", conto)))
                Assert.True(_messaggi.Count = 0, String.Join(" | ", _messaggi))
            Finally
                Chiudi(principale)
            End Try
        End Using
    End Sub
End Class
