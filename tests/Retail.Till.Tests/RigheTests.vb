Imports System.Windows.Forms
Imports Xunit

''' <summary>The lines of a bill edited from the till before it is closed.</summary>
Public Class RigheTests
    Inherits Banco

    ''' <summary>The operator taps a line of the bill (it becomes the grid's current row).</summary>
    Private Sub Seleziona(ByVal riga As Integer)
        Dim g As DataGridView = Campo(Of DataGridView)(Cassa, "_gridDataNEW")
        g.CurrentCell = g.Rows(riga).Cells(g.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Visible).Index)
    End Sub

    <Fact>
    Public Sub PiuUno_QuantitaDaTastierino_CancellaRiga_ScontrinoConLeRigheModificate()
        Digita(" TILLT01")
        Digita(" TILLT02")
        Premi("_pbp_T10")                                   ' +1 on the current line, the last sold
        Assert.Equal("2", CStr(Righe.Rows(0)("QUANTITA")))
        Seleziona(1)
        Tocca("_btnPULS_3")                                 ' quantity 3 on the till's keypad
        Tocca("_btnPULS_OK")
        Premi("_pbp_T11_Timer")                             ' a short press deletes the line
        Assert.Equal(1, Righe.Rows.Count)
        Digita("8001234500002")
        Digita("TOT")
        Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
        Dim codice = UltimoScontrino()
        Assert.Equal(8.7D, CDec(Esegui("SELECT TOTALE FROM SCONTRINI WHERE CODICE = @c", "@c", codice)))
        Assert.Equal("TILLT01 3 7.5|TILLT02 1 1.2", CStr(Esegui("SELECT GROUP_CONCAT(CONCAT(CODARTICOLO, ' ', CAST(QUANTITA AS SIGNED), ' ', CAST(IMPORTO AS DOUBLE)) ORDER BY CODARTICOLO SEPARATOR '|') FROM RIGHESCONTRINI WHERE CODSCONTRINO = @c", "@c", codice)))
        Assert.Contains("ACQUA;2.50;3", Ricevuta())
    End Sub

    <Fact>
    Public Sub CancellaConto_PressioneLunga_ContoVuoto()
        Digita(" TILLT01")
        Digita(" TILLT02")
        Premi("_pbp_T11_Timer", lungo:=True)               ' a long press deletes the whole bill
        Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
        Assert.Equal(0, Righe.Rows.Count)
        Assert.Equal(0L, CLng(Esegui("SELECT COUNT(*) FROM CONTISCONTRINO WHERE CODPOSTAZIONE = @p", "@p", ElriTor.AppParameters.Postazione)))
    End Sub
    ''' <summary>An article sold by weight: at the close the till asks its quantity on the keypad.</summary>
    <Fact>
    Public Sub ArticoloAPeso_QuantitaChiestaAllaChiusura()
        Esegui("DELETE FROM ARTICOLI WHERE CODICE = 'TILLKG'")
        Esegui("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, PREZZOVENDITA, MODEVENDITA) VALUES ('TILLKG', 'PROSCIUTTO', 20, 'KG')")
        Dialogo = Function(f)
                      If f.GetType().Name <> "TastierinoNumericoNEW" Then Return Nothing
                      Return Sub()
                                 For Each b In {"_btn3", "_btnInvio"}
                                     Chiama(Campo(Of Control)(f, b), "OnClick", EventArgs.Empty)
                                 Next
                             End Sub
                  End Function
        Digita(" TILLT01")
        Digita(" TILLKG")
        Digita("TOT")
        Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
        Assert.Equal("TILLKG 3 60|TILLT01 1 2.5", CStr(Esegui("SELECT GROUP_CONCAT(CONCAT(CODARTICOLO, ' ', CAST(QUANTITA AS DOUBLE), ' ', CAST(IMPORTO AS DOUBLE)) ORDER BY CODARTICOLO SEPARATOR '|') FROM RIGHESCONTRINI WHERE CODSCONTRINO = @c", "@c", UltimoScontrino())))
    End Sub
End Class
