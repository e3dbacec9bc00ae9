Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>The customer (B015) and the payment (B016) picked from the main window for the bill (a
''' customer's bill closes through the documents dialog A130, not covered here).</summary>
Public Class SceltaTests
    Inherits Banco

    Private Shared Function Pulsante(ByVal f As Form, ByVal testo As String) As Control
        Return Enumerable.Range(1, 12).Select(Function(i) Campo(Of Control)(f, "_btn" & i.ToString("000"))).First(Function(b) b.Text = testo)
    End Function

    <Fact>
    Public Sub Pagamento_SceltoDaB016_ScontrinoConQuelPagamento()
        Esegui("DELETE FROM TIPOLOGIEPAGAMENTI WHERE CODICE = 'TILLPAG'")
        Esegui("INSERT INTO TIPOLOGIEPAGAMENTI (CODICE, DENOMINAZIONE) VALUES ('TILLPAG', 'ASSEGNO TILL')")
        Dialogo = Function(f)
                      If Not TypeOf f Is B016_SelezionePagamenti Then Return Nothing
                      Return Sub()
                                 Chiama(Pulsante(f, "ASSEGNO TILL"), "OnClick", EventArgs.Empty)
                                 Chiama(Campo(Of Control)(f, "_btnConferma"), "OnClick", EventArgs.Empty)
                             End Sub
                  End Function
        Digita(" TILLT01")
        Premi("_pbp_T02")
        Digita("TOT")
        Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
        Assert.Equal("TILLPAG", CStr(Esegui("SELECT CODPAGAMENTO FROM SCONTRINI WHERE CODICE = @c", "@c", UltimoScontrino())))
    End Sub

    <Fact>
    Public Sub Cliente_SceltoDaB015_ContoDelCliente()
        Esegui("DELETE FROM CLIENTI WHERE CODICE = 'TILLCLI'")
        Esegui("INSERT INTO CLIENTI (CODICE, DENOMINAZIONE) VALUES ('TILLCLI', 'ROSSI TILL')")
        Dialogo = Function(f)
                      If Not TypeOf f Is B015_SelezioneCliente Then Return Nothing
                      Return Sub()
                                 Campo(Of TextBox)(f, "_txtRicercaCliente").Text = "ROSSI TILL"
                                 f.GetType().GetField("_rigaCliccata", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(f, 0)
                                 Chiama(f, "ClickSuGriglia", False)   ' a short tap on the first customer found
                             End Sub
                  End Function
        Digita(" TILLT01")
        Premi("_pbp_T08_Timer")
        Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
        Assert.Equal("TILLCLI", CStr(Esegui("SELECT CODCLIENTE FROM CONTISCONTRINO_CLIENTI WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)))
    End Sub
End Class
