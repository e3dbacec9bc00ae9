Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>Ways the till closes a bill besides the plain receipt.</summary>
Public Class ChiusureTests
    Inherits Banco

    ''' <summary>A tap on the total switches the station to the secondary store (no fiscal document):
    ''' the bill closed there is recorded as a secondary receipt, only the drawer opens, and the station
    ''' switches back.</summary>
    <Fact>
    Public Sub Secondaria_TotaleToccato_ScontrinoSecondarioSenzaDocumentoFiscale()
        Esegui("DELETE FROM INFOSEC_STATO WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)
        Chiama(Campo(Of Control)(Cassa, "_txtTotale"), "OnClick", EventArgs.Empty)
        Assert.True(GestioneDBSecondario.getAttachState(AppParameters.Postazione))
        Digita(" TILLT01")
        Tocca("_btnChiudiConto")
        Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
        Dim codice = UltimoScontrino()
        Assert.Equal("2.5 1", CStr(Esegui("SELECT CONCAT(CAST(TOTALE AS DOUBLE), ' ', SECONDARIA) FROM SCONTRINI WHERE CODICE = @c", "@c", codice)))
        Assert.Equal("1029;1", Ricevuta().Trim())                  ' the drawer opened, nothing sold on the fiscal printer
        Assert.False(GestioneDBSecondario.getAttachState(AppParameters.Postazione))
    End Sub

    ''' <summary>A bill closed in the secondary store while the receipts' counter can't be read: the close
    ''' stops with the error, no receipt without a number is written and the bill keeps its line.</summary>
    <Fact>
    Public Sub Secondaria_NumeroNonLetto_NessunoScontrinoEContoTenuto()
        Esegui("DELETE FROM INFOSEC_STATO WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)
        Esegui("DELETE FROM SCONTRINI WHERE CODICE = ''")
        Chiama(Campo(Of Control)(Cassa, "_txtTotale"), "OnClick", EventArgs.Empty)
        Digita(" TILLT01")
        Esegui("RENAME TABLE CONTATORESCONTRINI TO CONTATORESCONTRINI_FUORI")
        Try
            Tocca("_btnChiudiConto")
        Finally
            Esegui("RENAME TABLE CONTATORESCONTRINI_FUORI TO CONTATORESCONTRINI")
            Esegui("DELETE FROM INFOSEC_STATO WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)
        End Try
        Assert.Single(Messaggi)
        Assert.Equal(0, CInt(Esegui("SELECT COUNT(*) FROM SCONTRINI WHERE CODICE = ''")))
        Assert.Equal(1, Righe.Rows.Count)
    End Sub

    ''' <summary>A customer's bill closed as an invoice (A130) with receipts on the TM86 printer: the till
    ''' prints it under the uncollected takings' number and their counter advances; the invoice's rows print the articles' text.</summary>
    <Fact>
    Public Sub FatturaTM86_CorrispettiviNonRiscossi_ContatoreAvanzaEStampa()
        Esegui("DELETE FROM CLIENTI WHERE CODICE = 'TILLCNR'")
        Esegui("INSERT INTO CLIENTI (CODICE, DENOMINAZIONE, VIA) VALUES ('TILLCNR', 'VERDI CNR', 'Via Roma 1')")
        Dim contatore = CInt(If(Esegui("SELECT PROGID FROM CONTATORI_DOCUMENTI WHERE TIPO = 'CNR'"), 0))
        Dialogo = Function(f)
                      If TypeOf f Is B015_SelezioneCliente Then
                          Return Sub()
                                     Campo(Of TextBox)(f, "_txtRicercaCliente").Text = "VERDI CNR"
                                     f.GetType().GetField("_rigaCliccata", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(f, 0)
                                     Chiama(f, "ClickSuGriglia", False)
                                 End Sub
                      ElseIf TypeOf f Is A130_Documentistica Then
                          Return Sub()
                                     Chiama(Campo(Of Control)(f, "_rbFattura"), "OnClick", EventArgs.Empty)
                                     Chiama(Campo(Of Control)(f, "_bnRegistra"), "OnClick", EventArgs.Empty)
                                 End Sub
                      End If
                      Return Nothing
                  End Function
        Libreria_Impostazioni._VG_RICEVUTA_SU_TM86FII_Attiva = True
        Try
            Digita(" TILLT01")
            Digita(" TILLT02")
            Premi("_pbp_T08_Timer")
            Tocca("_btnChiudiConto")
        Finally
            Libreria_Impostazioni._VG_RICEVUTA_SU_TM86FII_Attiva = False
        End Try
        Assert.Equal({"ReportViewer"}, Messaggi.ToArray())             ' the invoice's preview (A130)
        Assert.Equal(contatore + 1, CInt(Esegui("SELECT PROGID FROM CONTATORI_DOCUMENTI WHERE TIPO = 'CNR'")))
        Dim codice = UltimoScontrino()
        Assert.Equal("3,7", CStr(Esegui("SELECT CAST(TOTALE AS DOUBLE) FROM SCONTRINI WHERE CODICE = @c", "@c", codice)))
        Dim fattura = CStr(Esegui("SELECT CODDOCUMENTO FROM SCONTRINI WHERE CODICE = @c", "@c", codice))
        Assert.Equal("FATTURA", CStr(Esegui("SELECT TIPO FROM DOCUMENTI_EMESSI WHERE CODICE = @c", "@c", fattura)))
        Dim pdf = IO.Path.Combine("..", "..", "Reports", "Effettivi", "FATTURE_EMESSE", CStr(Esegui("SELECT NUMERO FROM DOCUMENTI_EMESSI WHERE CODICE = @c", "@c", fattura)) & "_" & Today.ToString("ddMMyyyy") & ".pdf")
        Dim righe = Text.Encoding.GetEncoding(28591).GetString(IO.File.ReadAllBytes(pdf))
        IO.File.Delete(pdf)
        Assert.Contains("TILLT01 | ACQUA | 1 | PZ", righe)                 ' the invoice's rows as the receipt reads the till's lines
        Dim stampa = Ricevuta()                                          ' the invoice's rows on the station's fiscal printer
        Assert.Contains("ACQUA;2,50;1,0000", stampa)
        Assert.Contains("GIORNALE;1,20;1,0000", stampa)
    End Sub
End Class
