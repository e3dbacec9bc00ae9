Imports System.Drawing
Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>The shift picked for the bill (B012, a tap on the till's shift box) and the change given
''' (B013, from the main window's change key).</summary>
Public Class TurnoRestoTests
    Inherits Banco

    <Fact>
    Public Sub Turno_SceltoDaB012_ScontrinoDelTurno()
        Esegui("DELETE FROM TURNI WHERE CODICE = 'TILLTUR'")
        Esegui("INSERT INTO TURNI (CODICE, DENOMINAZIONE) VALUES ('TILLTUR', 'AAA MATTINA TILL')")
        Dialogo = Function(f)
                      If Not TypeOf f Is B012_SelezioneTurno Then Return Nothing
                      Return Sub()
                                 Dim g = Campo(Of DataGrid)(f, "_gridTurni")
                                 Dim t = CType(g.DataSource, DataTable)
                                 Dim r = g.GetCellBounds(t.Rows.IndexOf(t.Select("CODICE = 'TILLTUR'")(0)), 0)
                                 Chiama(g, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0))
                             End Sub
                  End Function
        Digita(" TILLT01")
        Chiama(Campo(Of Control)(Cassa, "_txtCodTurno"), "OnClick", EventArgs.Empty)
        Tocca("_btnChiudiConto")
        Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
        Assert.Equal("TILLTUR", CStr(Esegui("SELECT CODTURNO FROM SCONTRINI WHERE CODICE = @c", "@c", UltimoScontrino())))
    End Sub

    <Fact>
    Public Sub Resto_ContanteInsufficienteAvvisa_ScontrinoColContanteDato()
        Dim tocchi As New Queue(Of String)({"_btnADD_2E", "_btnADD_10E"})
        Dialogo = Function(f)
                      If Not TypeOf f Is B013_ImpostazioneResto Then Return Nothing
                      Return Sub()
                                 ' 2.00 on a 5.00 bill: refused and the window stays; then 10.00 more
                                 While tocchi.Count > 0
                                     Chiama(Campo(Of Control)(f, tocchi.Dequeue()), "OnClick", EventArgs.Empty)
                                     f.Close()
                                 End While
                             End Sub
                  End Function
        Digita(" TILLT01")
        Digita(" TILLT01")
        Premi("_pbp_T13")
        Assert.Equal({_DG("88880601")}, Messaggi.ToArray())
        Assert.Equal("7.00", Campo(Of TextBox)(Cassa, "_txtRestoConto").Text)
        Tocca("_btnChiudiConto")
        Assert.Equal(5D, CDec(Esegui("SELECT TOTALE FROM SCONTRINI WHERE CODICE = @c", "@c", UltimoScontrino())))
        Assert.Contains("1030;1;1;;12.00", Ricevuta())
    End Sub
End Class
