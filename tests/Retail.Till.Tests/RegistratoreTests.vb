Imports System.IO
Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>Register functions (B014) from the main window on an empty bill: the fiscal closure
''' with the operator's reports printed first.</summary>
Public Class RegistratoreTests
    Inherits Banco

    <Fact>
    Public Sub ChiusuraFiscale_RapportiStampati_ChiusuraRegistrata()
        Digita(" TILLT01")
        Digita("TOT")
        Dim prima = CLng(Esegui("SELECT COUNT(*) FROM CHIUSUREFISCALI WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione))
        Dialogo = Function(f)
                      If Not TypeOf f Is B014_FunzioniDispositivi Then Return Nothing
                      Return Sub()
                                 Campo(Of CheckBox)(f, "_chkCFSemplificata").Checked = True
                                 Campo(Of CheckBox)(f, "_chkCFOrdinaria").Checked = True
                                 Campo(Of TextBox)(f, "_txt5E").Text = "1"        ' the drawer count
                                 Chiama(Campo(Of Control)(f, "_bnChiusuraFiscale"), "OnClick", EventArgs.Empty)
                                 f.Close()
                             End Sub
                  End Function
        Premi("_pbp_T14")
        Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
        Assert.Equal(prima + 1, CLng(Esegui("SELECT COUNT(*) FROM CHIUSUREFISCALI WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)))
        Dim giornale = String.Join("", Directory.GetFiles(Stampante).Select(Function(x) File.ReadAllText(x)))
        Assert.Contains("TOTALE VENDUTO", giornale)
        Assert.Contains("SENZA CATEGORIA", giornale)
    End Sub
End Class
