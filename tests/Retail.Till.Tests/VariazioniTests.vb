Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>Discounts on a line of the bill, from the till's discount button and its keypad.</summary>
Public Class VariazioniTests
    Inherits Banco

    Private _importo As String
    Private _ambito As String = "_btnFunzione01"

    Public Sub New()
        Dialogo = Function(f)
                      If f.GetType().Name <> "TastierinoNumericoNEW" Then Return Nothing
                      Return Sub()
                                 For Each c In _importo
                                     Chiama(Campo(Of Control)(f, "_btn" & c), "OnClick", EventArgs.Empty)
                                 Next
                                 Chiama(Campo(Of Control)(f, _ambito), "OnClick", EventArgs.Empty)   ' on the line or the total
                                 Chiama(Campo(Of Control)(f, "_btnInvio"), "OnClick", EventArgs.Empty)
                             End Sub
                  End Function
    End Sub

    ''' <summary>The operator taps a line, then the discount button, and types the amount for that line.</summary>
    Private Sub Sconto(ByVal riga As Integer, ByVal importo As String)
        Dim g As DataGridView = Campo(Of DataGridView)(Cassa, "_gridDataNEW")
        g.CurrentCell = g.Rows(riga).Cells(g.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Visible).Index)
        _importo = importo
        Tocca("_btnSconto")
    End Sub

    <Fact>
    Public Sub ScontoSuRiga_ScontoOltreLaRigaRifiutato_ScontrinoConLoSconto()
        Digita(" TILLT01")
        Digita(" TILLT02")
        Sconto(1, "1")
        Sconto(1, "5")                                      ' 5.00 off a 1.50 line: refused
        Assert.Equal(New String() {_DG("09050522")}, Messaggi.ToArray())
        Digita("TOT")
        Dim codice = UltimoScontrino()
        Assert.Equal(2.7D, CDec(Esegui("SELECT TOTALE FROM SCONTRINI WHERE CODICE = @c", "@c", codice)))
        Assert.Equal(-1D, CDec(Esegui("SELECT VARIAZIONE FROM RIGHESCONTRINI WHERE CODSCONTRINO = @c AND CODARTICOLO = 'TILLT01'", "@c", codice)))
    End Sub

    <Fact>
    Public Sub ScontoSulTotale_VentilatoSulleRigheNonEsenti()
        Digita(" TILLT01")
        Digita(" TILLT02")
        _ambito = "_btnFunzione02"                          ' on the total
        Sconto(0, "1")
        Digita("TOT")
        Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
        Dim codice = UltimoScontrino()
        Assert.Equal(2.7D, CDec(Esegui("SELECT TOTALE FROM SCONTRINI WHERE CODICE = @c", "@c", codice)))
        ' the exempt GIORNALE keeps its price; the discount goes on the ACQUA line
        Assert.Equal("TILLT01 -1|TILLT02 0", CStr(Esegui("SELECT GROUP_CONCAT(CONCAT(CODARTICOLO, ' ', CAST(VARIAZIONE AS DOUBLE)) ORDER BY CODARTICOLO SEPARATOR '|') FROM RIGHESCONTRINI WHERE CODSCONTRINO = @c", "@c", codice)))
    End Sub
End Class
