Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>Discounts on a line of the bill, from the till's discount button and its keypad.</summary>
Public Class VariazioniTests
    Inherits Banco

    Private _importo As String

    ''' <summary>The operator taps a line, then the discount button, and types the amount for that line.</summary>
    Private Sub Sconto(ByVal riga As Integer, ByVal importo As String)
        Dim g As DataGridView = Campo(Of DataGridView)(Cassa, "_gridDataNEW")
        g.CurrentCell = g.Rows(riga).Cells(g.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Visible).Index)
        _importo = importo
        Tocca("_btnSconto")
    End Sub

    <Fact>
    Public Sub ScontoSuRiga_ScontoOltreLaRigaRifiutato_ScontrinoConLoSconto()
        Dialogo = Function(f)
                      If f.GetType().Name <> "TastierinoNumericoNEW" Then Return Nothing
                      Return Sub()
                                 For Each c In _importo
                                     Chiama(Campo(Of Control)(f, "_btn" & c), "OnClick", EventArgs.Empty)
                                 Next
                                 Chiama(Campo(Of Control)(f, "_btnFunzione01"), "OnClick", EventArgs.Empty)   ' on the line
                                 Chiama(Campo(Of Control)(f, "_btnInvio"), "OnClick", EventArgs.Empty)
                             End Sub
                  End Function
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
End Class
