Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>The customer (B015), the payment (B016) and an article of the till's search picked for the bill (a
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

    ''' <summary>B015 (T08): a search that finds nothing, then a click with the mouse in the grid, picks nothing
    ''' and throws nothing (the main window would ask to close); a new search's row clicked is the bill's customer.</summary>
    <Fact>
    Public Sub Cliente_RicercaVuotaCliccata_NuovaRicercaSceglie()
        Esegui("DELETE FROM CLIENTI WHERE CODICE = 'TILLCLI'")
        Esegui("INSERT INTO CLIENTI (CODICE, DENOMINAZIONE) VALUES ('TILLCLI', 'ROSSI TILL')")
        Dim eccezioni As New List(Of Exception), aperta As Boolean
        Dialogo = Function(f)
                      If Not TypeOf f Is B015_SelezioneCliente Then Return Nothing
                      Return Sub()
                                 Dim g = Campo(Of DataGrid)(f, "_gridClienti"), t = Campo(Of TextBox)(f, "_txtRicercaCliente")
                                 For Each testo In {"ZZZ", "ROSSI TILL"}
                                     t.Text = testo
                                     aperta = f.Visible                                ' at the second search: open after the first click
                                     Try
                                         For Each m In {&H201, &H202}   ' the mouse on the first row's place
                                             Chiama(g, "WndProc", Message.Create(g.Handle, m, New IntPtr(If(m = &H201, 1, 0)), New IntPtr((45 << 16) Or 60)))
                                         Next
                                     Catch ex As Reflection.TargetInvocationException
                                         eccezioni.Add(ex.InnerException)
                                     End Try
                                 Next
                                 If f.Visible Then f.Close()
                             End Sub
                  End Function
        Digita(" TILLT01")
        Premi("_pbp_T08_Timer")
        Assert.Empty(eccezioni)
        Assert.True(aperta)                                             ' still open after the empty search's click
        Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
        Assert.Equal("TILLCLI", CStr(Esegui("SELECT CODCLIENTE FROM CONTISCONTRINO_CLIENTI WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)))
    End Sub

    ''' <summary>The till's article search (a text that begins with a space) that finds nothing: a click with the mouse
    ''' in its empty grid, then in the code box, throws nothing (the main window would ask to close); a new search's row
    ''' clicked is the bill's line.</summary>
    <Fact>
    Public Sub Articolo_RicercaVuotaCliccata_NuovaRicercaSceglie()
        Dim t = Campo(Of TextBox)(Cassa, "_txtCodArticolo"), g = Campo(Of DataGrid)(Cassa, "_gridArticoli")
        For Each testo In {" zz", " GIORNALE"}
            t.Text = testo
            Chiama(t, "OnKeyUp", New KeyEventArgs(Keys.Space))
            For Each c As Control In {g, t}                                 ' the first row's place, then the code box
                For Each m In {&H201, &H202}
                    Chiama(c, "WndProc", Message.Create(c.Handle, m, New IntPtr(If(m = &H201, 1, 0)), New IntPtr(If(c Is g, (35 << 16) Or 60, (5 << 16) Or 5))))
                Next
            Next
        Next
        Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
        Assert.Equal("TILLT02", CStr(Righe.Rows.Cast(Of DataRow)().Single()("CODARTICOLO")).Trim())
    End Sub
End Class
