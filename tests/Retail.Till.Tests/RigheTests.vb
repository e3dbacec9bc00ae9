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
        Assert.Contains("ACQUA;2,50;3", Ricevuta())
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
    ''' <summary>An article whose stock, less what the bill holds, falls below its level opens a pack
    ''' when rung again: the bill's line shows the new stock, the close sells from it.</summary>
    <Fact>
    Public Sub ScartaConfezione_GiacenzaDelContoAggiornata()
        Esegui("DELETE FROM CONFEZIONI WHERE CODICE = 'TILLC03'")
        Esegui("DELETE FROM ARTICOLI WHERE CODICE = 'TILLT03'")
        Esegui("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, PREZZOVENDITA, GIACENZA, LIVELLOGIACENZA, NCONFDASCARTARE) VALUES ('TILLT03', 'BIRRA', 1, 1, 0, 1)")
        Esegui("INSERT INTO CONFEZIONI (CODICE, CODARTICOLO, DENOMINAZIONE, QUANTITA, CONFEZIONI) VALUES ('TILLC03', 'TILLT03', 'BIRRA X6', 6, 2)")
        Digita(" TILLT03")
        Assert.Equal("1", CStr(Esegui("SELECT GROUP_CONCAT(GIACENZA) FROM CONTISCONTRINO WHERE CODARTICOLO = 'TILLT03'")))
        Digita(" TILLT03")                                  ' 1 in stock, 1 on the bill: a pack of 6 is opened
        Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
        Assert.Equal("7", CStr(Esegui("SELECT GROUP_CONCAT(DISTINCT GIACENZA) FROM CONTISCONTRINO WHERE CODARTICOLO = 'TILLT03'")))
        Digita("TOT")
        Assert.Equal("5 1", CStr(Esegui("SELECT CONCAT(CAST(a.GIACENZA AS CHAR), ' ', CAST(c.CONFEZIONI AS CHAR)) FROM ARTICOLI a JOIN CONFEZIONI c ON c.CODARTICOLO = a.CODICE WHERE a.CODICE = 'TILLT03'")))
    End Sub

    ''' <summary>TOT and an operator's badge: the bill passes to that operator and is closed in his name;
    ''' the station's operator is logged in again.</summary>
    <Fact>
    Public Sub TotConBadge_ContoChiusoDaAltroOperatore()
        Esegui("DELETE FROM OPERATORI WHERE CODICE = 'OPETILL2'")
        Esegui("INSERT INTO OPERATORI (CODICE, DENOMINAZIONE, BARCODE, CODTIPOLOGIAOPERATORE, CODAZIENDA, UTENTE, PASSWORD) VALUES ('OPETILL2', 'CAMERIERE', '2000000000002', 'TOP0000000000001', '001', 'TILLCAMERIERE', '5678')")
        Dim operatore = ElriTor.Libreria_Impostazioni._VG_UTENTE_codice
        Digita(" TILLT01")
        Digita("TOT2000000000002")
        Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
        Assert.Equal("OPETILL2", CStr(Esegui("SELECT CODOPERATORE FROM SCONTRINI WHERE CODICE = @c", "@c", UltimoScontrino())))
        Assert.Equal(operatore, ElriTor.Libreria_Impostazioni._VG_UTENTE_codice)
    End Sub

    ''' <summary>List 3 chosen on the till: the line takes the article's price in that list.</summary>
    <Fact>
    Public Sub Listino3_PrezzoDelListino()
        Esegui("DELETE FROM LISTINI_PREZZI WHERE CODARTICOLO = 'TILLT01'")
        Esegui("INSERT INTO LISTINI_PREZZI (CODLISTINO, CODARTICOLO, PREZZO) VALUES ('L3', 'TILLT01', 3.1)")
        Tocca("_rdbListino03")
        Digita(" TILLT01")
        Digita("TOT")
        Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
        Assert.Equal("TILLT01 3.1", CStr(Esegui("SELECT CONCAT(CODARTICOLO, ' ', CAST(IMPORTO AS DOUBLE)) FROM RIGHESCONTRINI WHERE CODSCONTRINO = @c", "@c", UltimoScontrino())))
    End Sub
End Class
