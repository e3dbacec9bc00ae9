Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>Meal vouchers on a bill (B017, bar module on as a key sets it): the operator taps the
''' till's voucher button, an issuer and one of its denominations; the bill is closed.</summary>
Public Class BuoniPastoTests
    Inherits Banco

    Private Shared ReadOnly Moduli As FieldInfo = GetType(GUARDIAN).GetField("_Moduli", BindingFlags.Static Or BindingFlags.NonPublic)

    Private Shared Sub Tap(ByVal c As Control, ByVal p As Point)
        Chiama(c, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0))
    End Sub

    Private Shared Function Centro(ByVal r As Rectangle) As Point
        Return New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2)
    End Function

    <Fact>
    Public Sub Taglio_AggiuntoDaB017_ScontrinoConBuonoPasto()
        Esegui("DELETE FROM EMITTENTIBUONIPASTO WHERE CODICE = 'TILLEMI'")
        Esegui("DELETE FROM EMITTENTI_TAGLIBUONIPASTO WHERE CODEMITTENTE = 'TILLEMI'")
        Esegui("INSERT INTO EMITTENTIBUONIPASTO (CODICE, DENOMINAZIONE) VALUES ('TILLEMI', 'AAA TICKET TILL')")
        Esegui("INSERT INTO EMITTENTI_TAGLIBUONIPASTO (CODEMITTENTE, TAGLIO) VALUES ('TILLEMI', 3)")
        Dialogo = Function(f)
                      If Not TypeOf f Is B017_SelezioneBuoniPasto Then Return Nothing
                      Return Sub()
                                 Dim emittenti = Campo(Of DataGrid)(f, "_gridEmittenti")
                                 Dim riga = CType(emittenti.DataSource, DataTable).Rows.IndexOf(CType(emittenti.DataSource, DataTable).Select("CODICE = 'TILLEMI'")(0))
                                 Tap(emittenti, Centro(emittenti.GetCellBounds(riga, 0)))
                                 Dim tagli = Campo(Of DataGridView)(f, "_gridTagli")
                                 Tap(tagli, Centro(tagli.GetCellDisplayRectangle(0, 0, False)))
                                 Chiama(Campo(Of Control)(f, "_bnConferma"), "OnClick", EventArgs.Empty)
                             End Sub
                  End Function
        Dim prima = Moduli.GetValue(Nothing)
        Moduli.SetValue(Nothing, 2L)                        ' BAR
        Try
            Digita(" TILLT01")
            Digita(" TILLT01")
            Tocca("_btnPULS_BuoniPasto")
            Assert.Equal(2D, CDec(Campo(Of TextBox)(Cassa, "_txtTotale").Text))
            Tocca("_btnChiudiConto")
        Finally
            Moduli.SetValue(Nothing, prima)
        End Try
        Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
        Dim codice = UltimoScontrino()
        Assert.Equal("TILLEMI 1 3", CStr(Esegui("SELECT CONCAT(CODEMITTENTE, ' ', QTA, ' ', TAGLIO) FROM SCONTRINI_BUONIPASTO WHERE CODSCONTRINO = @c", "@c", codice)))
        Assert.Equal(5D, CDec(Esegui("SELECT TOTALE FROM SCONTRINI WHERE CODICE = @c", "@c", codice)))
        Assert.Contains("1030;6;1;BUONO PASTO;3.00", Ricevuta())
        Assert.Equal(0L, CLng(Esegui("SELECT COUNT(*) FROM CONTISCONTRINO_BUONI WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)))
    End Sub
End Class
