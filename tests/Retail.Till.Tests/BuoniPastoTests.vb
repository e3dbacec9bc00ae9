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

    ''' <summary>A tap as the window system hands it on: mouse down and up through WndProc to the shown control under the finger.</summary>
    Private Shared Sub Tocco(ByVal c As Control, ByVal p As Point)
        Dim schermo = c.PointToScreen(p), sotto As Control = c.FindForm()
        While sotto.GetChildAtPoint(sotto.PointToClient(schermo), GetChildAtPointSkip.Invisible) IsNot Nothing
            sotto = sotto.GetChildAtPoint(sotto.PointToClient(schermo), GetChildAtPointSkip.Invisible)
        End While
        p = sotto.PointToClient(schermo)
        For Each m In {&H201, &H202}
            Chiama(sotto, "WndProc", Message.Create(sotto.Handle, m, New IntPtr(If(m = &H201, 1, 0)), New IntPtr((p.Y << 16) Or p.X)))
        Next
    End Sub

    Private Shared Function Centro(ByVal r As Rectangle) As Point
        Return New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2)
    End Function

    ''' <summary>The issuer TILLEMI with one denomination; B017 (Dialogo) picks it, shows the list again, picks it
    ''' again and then its denomination; then the operator's further steps (poi), if any, and Conferma.</summary>
    Private Sub Emittente(ByVal taglio As Decimal, Optional ByVal poi As Action(Of Form) = Nothing)
        Esegui("DELETE FROM EMITTENTIBUONIPASTO WHERE CODICE = 'TILLEMI'")
        Esegui("DELETE FROM EMITTENTI_TAGLIBUONIPASTO WHERE CODEMITTENTE = 'TILLEMI'")
        Esegui("INSERT INTO EMITTENTIBUONIPASTO (CODICE, DENOMINAZIONE) VALUES ('TILLEMI', 'AAA TICKET TILL')")
        Esegui("INSERT INTO EMITTENTI_TAGLIBUONIPASTO (CODEMITTENTE, TAGLIO) VALUES ('TILLEMI', @t)", "@t", taglio)
        Dialogo = Function(f)
                      If Not TypeOf f Is B017_SelezioneBuoniPasto Then Return Nothing
                      Return Sub()
                                 Dim emittenti = Campo(Of DataGrid)(f, "_gridEmittenti")
                                 Dim riga = CType(emittenti.DataSource, DataTable).Rows.IndexOf(CType(emittenti.DataSource, DataTable).Select("CODICE = 'TILLEMI'")(0))
                                 ' tapped, the list shown again (Lista) and tapped again in the same place
                                 Tocco(emittenti, Centro(emittenti.GetCellBounds(riga, 1)))
                                 Chiama(Campo(Of Control)(f, "_bnListaEmittenti"), "OnClick", EventArgs.Empty)
                                 Tocco(emittenti, Centro(emittenti.GetCellBounds(riga, 1)))
                                 Dim tagli = Campo(Of DataGridView)(f, "_gridTagli")
                                 Tocco(tagli, Centro(tagli.GetCellDisplayRectangle(0, 0, False)))
                                 If poi IsNot Nothing Then poi(f)
                                 Chiama(Campo(Of Control)(f, "_bnConferma"), "OnClick", EventArgs.Empty)
                             End Sub
                  End Function
    End Sub

    ''' <summary>The operator's steps with the bar module on, as a key sets it.</summary>
    Private Shared Sub AlBar(ByVal passi As Action)
        Dim prima = Moduli.GetValue(Nothing)
        Moduli.SetValue(Nothing, 2L)
        Try
            passi()
        Finally
            Moduli.SetValue(Nothing, prima)
        End Try
    End Sub

    <Fact>
    Public Sub Taglio_AggiuntoDaB017_ScontrinoConBuonoPasto()
        Emittente(3)
        AlBar(Sub()
                  Digita(" TILLT01")
                  Digita(" TILLT01")
                  Tocca("_btnPULS_BuoniPasto")
                  Assert.Equal(2D, CDec(Campo(Of TextBox)(Cassa, "_txtTotale").Text))
                  Tocca("_btnChiudiConto")
              End Sub)
        Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
        Dim codice = UltimoScontrino()
        Assert.Equal("TILLEMI 1 3", CStr(Esegui("SELECT CONCAT(CODEMITTENTE, ' ', QTA, ' ', TAGLIO) FROM SCONTRINI_BUONIPASTO WHERE CODSCONTRINO = @c", "@c", codice)))
        Assert.Equal(5D, CDec(Esegui("SELECT TOTALE FROM SCONTRINI WHERE CODICE = @c", "@c", codice)))
        Assert.Contains("1030;6;1;BUONO PASTO;3,00", Ricevuta())
        Assert.Equal(0L, CLng(Esegui("SELECT COUNT(*) FROM CONTISCONTRINO_BUONI WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)))
    End Sub

    ''' <summary>Vouchers of 1.00 and 2.00 tapped in, the 2.00 denomination from its grid sorted by two taps on its
    ''' header (2.00 shown first); a tap on the 1.00 row of B017's vouchers grid, sorted the same way, takes that
    ''' voucher off the bill, with no message: the 2.00 one stays, and the totals go back by 1.00.</summary>
    <Fact>
    Public Sub BuonoToccatoInB017_ToltoDalConto()
        Dim visto = ""
        Dim ordina = Sub(g As DataGridView, colonna As String)
                         For i = 1 To 2
                             Tocco(g, New Point(Centro(g.GetColumnDisplayRectangle(g.Columns(colonna).Index, False)).X, g.ColumnHeadersHeight \ 2))
                         Next
                     End Sub
        Emittente(1, Sub(f)
                         Dim tagli = Campo(Of DataGridView)(f, "_gridTagli"), buoni = Campo(Of DataGridView)(f, "_gridBuoni")
                         ordina(tagli, "DENOMINAZIONE")
                         Tocco(tagli, Centro(tagli.GetCellDisplayRectangle(0, 0, False)))
                         ordina(buoni, "TAGLIO")
                         Tocco(buoni, Centro(buoni.GetCellDisplayRectangle(1, 1, False)))
                         visto = buoni.Rows.Count & " " & Campo(Of TextBox)(f, "_txtTotaleBuoni").Text
                     End Sub)
        Esegui("INSERT INTO EMITTENTI_TAGLIBUONIPASTO (CODEMITTENTE, TAGLIO) VALUES ('TILLEMI', 2)")
        AlBar(Sub()
                  Digita(" TILLT01")
                  Digita(" TILLT01")
                  Tocca("_btnPULS_BuoniPasto")
              End Sub)
        Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
        Assert.Equal("1 2,00", visto)
        Assert.Equal(3D, CDec(Campo(Of TextBox)(Cassa, "_txtTotale").Text))
        Assert.Equal("2", CStr(Esegui("SELECT GROUP_CONCAT(TAGLIO) FROM CONTISCONTRINO_BUONI WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)))
    End Sub

    ''' <summary>Ventilation at close with meal vouchers: a 10.00 voucher on lines at 22% and 10% worth
    ''' 7.50 (confirmed, as it is more than is left to pay) pays them with their amounts unchanged; the
    ''' exempt newspaper is refused on that bill; what the voucher leaves (2.50) is printed on its
    ''' own slip after the receipt, and no cash is taken.</summary>
    <Fact>
    Public Sub TaglioOltreIlConto_RigheIntatteEResiduoStampato()
        Emittente(10)
        Esegui("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODEBARCODE, PREZZOVENDITA, ALIQUOTAIVA) VALUES ('TILLT03', 'PANINO', '8001234500003', 5, 10)")
        AlBar(Sub()
                  Digita(" TILLT01")
                  Digita(" TILLT03")
                  Tocca("_btnPULS_BuoniPasto")
                  Digita(" TILLT02")
                  Tocca("_btnChiudiConto")
              End Sub)
        Assert.Equal({_DG("00140510"), ERRORONINSERTARTICOLOWITHBUONIPASTOSCONTRINOCONTROL}, Messaggi.ToArray())
        Dim codice = UltimoScontrino()
        Assert.Equal("7.5 TILLT01 0|TILLT03 0", CStr(Esegui("SELECT CONCAT(CAST(s.TOTALE AS DOUBLE), ' ', GROUP_CONCAT(CONCAT(r.CODARTICOLO, ' ', CAST(r.VARIAZIONE AS DOUBLE)) ORDER BY r.CODARTICOLO SEPARATOR '|')) FROM SCONTRINI s JOIN RIGHESCONTRINI r ON r.CODSCONTRINO = s.CODICE WHERE s.CODICE = @c GROUP BY s.TOTALE", "@c", codice)))
        Dim testo = Stampe()
        Assert.Contains("1030;6;1;BUONO PASTO;10,00", testo)
        Assert.DoesNotContain("1030;1;1;", testo)
        Assert.Matches("(?s)Residuo buono pasto.*2,50 EURO", testo)
    End Sub

    ''' <summary>A new issuer from B017: its name on the keyboard (V014), then B018 with town, payment,
    ''' bank and agency picked through the search (Z010), its first denomination on the keypad; the
    ''' issuer is stored with them.</summary>
    <Fact>
    Public Sub NuovoEmittente_DaB018_ConComunePagamentoBancaAgenzia()
        For Each comando In {"DELETE FROM EMITTENTI_TAGLIBUONIPASTO WHERE CODEMITTENTE IN (SELECT CODICE FROM EMITTENTIBUONIPASTO WHERE DENOMINAZIONE = 'EMITTENTE TILL')",
                             "DELETE FROM EMITTENTIBUONIPASTO WHERE DENOMINAZIONE = 'EMITTENTE TILL'", "DELETE FROM BANCHE WHERE CODICE = 'TILLBAN'",
                             "DELETE FROM AGENZIEBANCARIE WHERE CODICE = 'TILLAGE'", "DELETE FROM BANCHE_AGENZIE WHERE CODBANCA = 'TILLBAN'",
                             "DELETE FROM COMUNE WHERE CODICE = 'TLL01'", "INSERT INTO BANCHE (CODICE, DENOMINAZIONE) VALUES ('TILLBAN', 'BANCA TILL')",
                             "INSERT INTO AGENZIEBANCARIE (CODICE, DENOMINAZIONE) VALUES ('TILLAGE', 'AGENZIA TILL')",
                             "INSERT INTO BANCHE_AGENZIE (CODBANCA, CODAGENZIA) VALUES ('TILLBAN', 'TILLAGE')",
                             "INSERT INTO COMUNE (CODICE, DESCRIZIONE) VALUES ('TLL01', 'BORGO TILL')"}
            Esegui(comando)
        Next
        Dim scegli = Sub(ricerca As Form, codice As String)
                         ' the name typed first, as the user does: a long list would leave the row out of sight
                         Campo(Of TextBox)(ricerca, "_txtRadice").Text = If(codice = "TILLBAN", "BANCA TILL", "AGENZIA TILL")
                         Chiama(Campo(Of Control)(ricerca, "_bnQuery"), "OnClick", EventArgs.Empty)
                         Dim griglia = Campo(Of DataGrid)(ricerca, "_gridData")
                         Dim t = CType(griglia.DataSource, DataTable)
                         Tap(griglia, Centro(griglia.GetCellBounds(t.Rows.IndexOf(t.Select("CODICE = '" & codice & "'")(0)), 0)))
                     End Sub
        Dialogo = Function(f)
                      If TypeOf f Is B017_SelezioneBuoniPasto Then
                          Return Sub()
                                     Chiama(Campo(Of Control)(f, "_bnNuovoEmittente"), "OnClick", EventArgs.Empty)
                                     Chiama(Campo(Of Control)(f, "_bnAnnulla"), "OnClick", EventArgs.Empty)
                                 End Sub
                      End If
                      If TypeOf f Is V014_CommonKeyboard Then
                          Return Sub()
                                     Chiama(f, "_keyboard_KeyClick", "EMITTENTE TILL")
                                     Chiama(f, "_keyboard_SpecialKeyClick", TastieraAlfanumerica.SPECIAL_KEYS.INVIO)
                                 End Sub
                      End If
                      If f.GetType().Name = "TastierinoNumericoNEW" Then
                          Return Sub()
                                     Chiama(Campo(Of Control)(f, "_btn8"), "OnClick", EventArgs.Empty)
                                     Chiama(Campo(Of Control)(f, "_btnInvio"), "OnClick", EventArgs.Empty)
                                 End Sub
                      End If
                      If TypeOf f Is Z010_RicercaGeneralizzata Then Return Sub() scegli(f, If(f.Owner.Controls.Find("_txtBanca", True)(0).Text = "", "TILLBAN", "TILLAGE"))
                      If Not TypeOf f Is B018_SelezioneBuoniPastoEmittenti Then Return Nothing
                      Return Sub()
                                 For Each nome In {"_cmbComune", "_cmbPagamenti"}
                                     Dim c = Campo(Of ComboBox)(f, nome)
                                     Chiama(c, "OnDropDown", EventArgs.Empty)
                                     c.SelectedItem = c.Items.Cast(Of Object)().First(Function(x) {"BORGO TILL", "CONTANTE"}.Contains(x.ToString()))
                                 Next
                                 Chiama(Campo(Of Control)(f, "_bnBanca"), "OnClick", EventArgs.Empty)
                                 Chiama(Campo(Of Control)(f, "_bnAgenzia"), "OnClick", EventArgs.Empty)
                                 Chiama(Campo(Of Control)(f, "_bnInserisce"), "OnClick", EventArgs.Empty)
                             End Sub
                  End Function
        AlBar(Sub()
                  Digita(" TILLT01")
                  Tocca("_btnPULS_BuoniPasto")
              End Sub)
        Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
        Assert.Equal("BORGO TILL 0CASSA012 TILLAGE", CStr(Esegui("SELECT CONCAT(COMUNE, ' ', CODPAGAMENTO, ' ', CODAGENZIA) FROM EMITTENTIBUONIPASTO WHERE DENOMINAZIONE = 'EMITTENTE TILL'")))
        Assert.Equal(8D, CDec(Esegui("SELECT t.TAGLIO FROM EMITTENTI_TAGLIBUONIPASTO t JOIN EMITTENTIBUONIPASTO e ON e.CODICE = t.CODEMITTENTE WHERE e.DENOMINAZIONE = 'EMITTENTE TILL'")))
    End Sub
End Class
