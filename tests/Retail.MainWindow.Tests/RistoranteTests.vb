Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>
''' The restaurant table map (A180 on the main window, button T01) and its reservations and
''' take-away bookings, logged in behind the licence check with the restaurant module on.
''' </summary>
Public Class RistoranteTests
    Implements IDisposable

    Private ReadOnly _w As A010_Principale
    Private ReadOnly _kcli As String
    Private ReadOnly _kazi As String

    ''' <summary>Room 1 (SALA) with tables T1, T2 and T3, no bookings, their bills empty.</summary>
    Public Sub New()
        _w = Sala.Principale()
        _kcli = AppParameters.Radice.ToUpper
        _kazi = AppParameters.Azienda.ToUpper
        For Each t In {"MAP_STATO_TAVOLI", "MAP_TOUCH_PULSANTI", "MAP_TOUCH_GRUPPI", "MAP_TAVOLI_UNITI"}
            Banco.Sql("DELETE FROM " & t)
        Next
        ' the tables' bills start empty (another test's order lines would be moved or joined with them)
        Banco.Sql("DELETE FROM CONTISCONTRINO WHERE IDCONTO BETWEEN 5001 AND 5003")
        Banco.Sql("INSERT INTO MAP_TOUCH_GRUPPI (KCLI, KAZI, NUMGRUPPO, DESCRIZIONE, PREDEFINITO) VALUES (@p0, @p1, 1, 'SALA', 1)", _kcli, _kazi)
        For Each t In {1, 2, 3}
            Banco.Sql("INSERT INTO MAP_TOUCH_PULSANTI (KCLI, KAZI, NUMGRUPPO, X, Y, FORMA, POSTI, NUMEROCONTO, NUMEROTAVOLO) VALUES (@p0, @p1, 1, @p2, 1, 0, 4, @p3, @p4)",
                      _kcli, _kazi, t * 4, 5000 + t, "T" & t)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _w.Dispose()
    End Sub

    Private ReadOnly Property Mappa As A180_MapTouch
        Get
            Return Banco.Campo(Of A180_MapTouch)(_w, "A180_MapTouch1")
        End Get
    End Property

    ''' <summary>
    ''' The table's button on the map, clicked (selected) as the user taps it; with a state, once the
    ''' map's timer shows it in that state.
    ''' </summary>
    Private Sub Tavolo(ByVal nome As String, Optional ByVal stato As Integer = -1)
        Dim touch = Banco.Campo(Of MapTouch)(Mappa, "_CTRLTouch")
        Dim c As MapTouch.MapComponent = Nothing
        Sala.Attendi(Function()
                         c = touch.Controls.OfType(Of MapTouch.MapComponent)().FirstOrDefault(Function(x) x.LABEL2 = nome)
                         Return c IsNot Nothing AndAlso (stato < 0 OrElse c.STATO_TAVOLO = stato)
                     End Function)
        Assert.True(c IsNot Nothing, "no table " & nome & ": " & String.Join(" | ", Banco.Messaggi))
        Sala.Clic(touch, c)
    End Sub

    <Fact>
    Public Sub A180_OccupaITavoliConICopertiEApreIlConto()
        For Each t In {"T1", "T2"}
            Sala.Clic(_w, Banco.Campo(Of Control)(_w, "_pbp_T01"))
            Assert.True(Mappa.Visible)
            Tavolo(t)
            ' Occupa: the keypad asks the covers
            Sala.Dialogo = Sub(k)
                               Banco.Clic(k, If(t = "T1", "_btn3", "_btn2"))
                               Banco.Clic(k, "_btnInvio")
                           End Sub
            Sala.Clic(Mappa, Banco.Campo(Of Control)(Mappa, "_pbp_S04"))
            ' the map hands the table's bill to the till and closes
            Assert.False(Mappa.Visible, String.Join(" | ", Banco.Messaggi.Concat(Sala.Finestre)))
            Assert.Equal(If(t = "T1", 5001L, 5002L), _w.SCONTRINO_GetIdContoAttivo())
        Next
        Dim r = Sala.Righe("SELECT NUMEROTAVOLO, POSTIOCCUPATI, STATOPRENOTAZIONE FROM MAP_STATO_TAVOLI ORDER BY 1")
        Assert.Equal({"T1 3 2", "T2 2 2"}, r.Rows.Cast(Of DataRow).Select(Function(x) x(0) & " " & x(1) & " " & x(2)))
        ' T1's bill holds an order line: its pre-bill is asked from the map (Preconto)
        Banco.Sql("INSERT INTO CONTISCONTRINO (IDCONTO, CODPOSTAZIONE, CODARTICOLO) VALUES (5001, 'COMM005001', 'ART1')")
        Sala.Clic(_w, Banco.Campo(Of Control)(_w, "_pbp_T01"))
        Tavolo("T1", 3)
        Sala.Clic(Mappa, Banco.Campo(Of Control)(Mappa, "_pbp_T04"))
        Assert.Equal({"5001 COMM005001 True"}, Sala.Righe("SELECT * FROM PRECONTIEMESSI_CONTI").Rows.Cast(Of DataRow).Select(Function(x) String.Join(" ", x.ItemArray)))
    End Sub

    ''' <summary>The table occupied with its covers (Occupa, keypad): the map hands its bill to the till and closes.</summary>
    Private Sub Occupa(ByVal t As String, ByVal coperti As Integer)
        Sala.Clic(_w, Banco.Campo(Of Control)(_w, "_pbp_T01"))
        Tavolo(t)
        Sala.Dialogo = Sub(k)
                           Banco.Clic(k, "_btn" & coperti)
                           Banco.Clic(k, "_btnInvio")
                       End Sub
        Sala.Clic(Mappa, Banco.Campo(Of Control)(Mappa, "_pbp_S04"))
    End Sub

    <Fact>
    Public Sub A180_SpostaUnisceELiberaITavoliOccupati()
        Occupa("T1", 3)
        Occupa("T2", 2)
        Banco.Sql("DELETE FROM CONTISCONTRINO WHERE CODARTICOLO IN ('ART5001', 'ART5002')")
        For Each c In {5001, 5002}
            Banco.Sql("INSERT INTO CONTISCONTRINO (IDCONTO, CODPOSTAZIONE, CODARTICOLO) VALUES (@p0, @p1, @p2)", c, AppParameters.Postazione, "ART" & c)
        Next
        ' T1 moves to the free T3 (Sposta: source, then destination), then T3 joins T2 (Unisci, both tables, Unisci)
        Sala.Clic(_w, Banco.Campo(Of Control)(_w, "_pbp_T01"))
        For Each t In {"T1", "T3"}
            Tavolo(t, If(t = "T1", 3, 0))
            Sala.Clic(Mappa, Banco.Campo(Of Control)(Mappa, "_pbp_S05"))
        Next
        Sala.Clic(Mappa, Banco.Campo(Of Control)(Mappa, "_pbp_T06"))
        For Each t In {"T3", "T2"}
            Tavolo(t, 3)
        Next
        Sala.Clic(Mappa, Banco.Campo(Of Control)(Mappa, "_pbp_T06"))
        Assert.Equal({"T2 5 2"}, Sala.Righe("SELECT NUMEROTAVOLO, POSTIOCCUPATI, STATOPRENOTAZIONE FROM MAP_STATO_TAVOLI").Rows.Cast(Of DataRow).Select(Function(x) String.Join(" ", x.ItemArray)))
        Assert.Equal({"ART5001 5002", "ART5002 5002"}, Sala.Righe("SELECT CODARTICOLO, IDCONTO FROM CONTISCONTRINO WHERE CODARTICOLO IN ('ART5001', 'ART5002') ORDER BY 1").Rows.Cast(Of DataRow).Select(Function(x) String.Join(" ", x.ItemArray)))
        Assert.Equal({"T3 5002 T2"}, Sala.Righe("SELECT NUMEROTAVOLO_SORG, NUMEROCONTO_DEST, NUMEROTAVOLO_DEST FROM MAP_TAVOLI_UNITI").Rows.Cast(Of DataRow).Select(Function(x) String.Join(" ", x.ItemArray)))
        ' Libera: the free T1 is refused; the joined T2 is freed, its bill emptied and the join ended
        For Each t In {"T1", "T2"}
            Tavolo(t, If(t = "T1", 0, 3))
            Sala.Clic(Mappa, Banco.Campo(Of Control)(Mappa, "_pbp_T07"))
        Next
        Assert.Equal({"T2 3"}, Sala.Righe("SELECT NUMEROTAVOLO, STATOPRENOTAZIONE FROM MAP_STATO_TAVOLI").Rows.Cast(Of DataRow).Select(Function(x) String.Join(" ", x.ItemArray)))
        Assert.Equal(0, Sala.Righe("SELECT 1 FROM CONTISCONTRINO WHERE IDCONTO = 5002 UNION ALL SELECT 1 FROM MAP_TAVOLI_UNITI").Rows.Count)
        Assert.Equal({"Selezionare il tavolo di destinazione", "Spostare il tavolo T1 al tavolo T3?", "Selezionare i tavoli da accorpare", "Tavolo libero", "Liberare il tavolo?"}, Banco.Messaggi)
    End Sub

    ''' <summary>An occupied table as the map shows it partially occupied (yellow, state 2): Libera frees it.</summary>
    <Fact>
    Public Sub A180_TavoloOccupatoInParte_Liberato()
        Occupa("T1", 2)
        Sala.Clic(_w, Banco.Campo(Of Control)(_w, "_pbp_T01"))
        Tavolo("T1", 3)
        Banco.Campo(Of MapTouch)(Mappa, "_CTRLTouch").Controls.OfType(Of MapTouch.MapComponent)().First(Function(x) x.LABEL2 = "T1").STATO_TAVOLO = 2
        Sala.Clic(Mappa, Banco.Campo(Of Control)(Mappa, "_pbp_T07"))
        Assert.Equal({"T1 3"}, Sala.Righe("SELECT NUMEROTAVOLO, STATOPRENOTAZIONE FROM MAP_STATO_TAVOLI").Rows.Cast(Of DataRow).Select(Function(x) String.Join(" ", x.ItemArray)))
        Assert.Equal({"Liberare il tavolo?"}, Banco.Messaggi)
    End Sub

    ''' <summary>Three occupied tables joined at once (Unisci): the one table left holds the covers of all three.</summary>
    <Fact>
    Public Sub A180_UnisceTreTavoli_ICopertiDiTutti()
        Occupa("T1", 3)
        Occupa("T2", 2)
        Occupa("T3", 1)
        Sala.Clic(_w, Banco.Campo(Of Control)(_w, "_pbp_T01"))
        Sala.Clic(Mappa, Banco.Campo(Of Control)(Mappa, "_pbp_T06"))
        For Each t In {"T1", "T2", "T3"}
            Tavolo(t, 3)
        Next
        Sala.Clic(Mappa, Banco.Campo(Of Control)(Mappa, "_pbp_T06"))
        Assert.Equal({"6 2"}, Sala.Righe("SELECT POSTIOCCUPATI, STATOPRENOTAZIONE FROM MAP_STATO_TAVOLI").Rows.Cast(Of DataRow).Select(Function(x) String.Join(" ", x.ItemArray)))
    End Sub

    <Fact>
    Public Sub A180_ContoDelTavoloChiusoInCassa_TavoloEUnioneLiberati()
        Occupa("T2", 2)
        Occupa("T1", 3)
        ' T2 joins T1 (Unisci); T1's bill, with a line, opened from the map (T02) and closed at the till
        Sala.Clic(_w, Banco.Campo(Of Control)(_w, "_pbp_T01"))
        Sala.Clic(Mappa, Banco.Campo(Of Control)(Mappa, "_pbp_T06"))
        For Each t In {"T2", "T1"}
            Tavolo(t, 3)
        Next
        Sala.Clic(Mappa, Banco.Campo(Of Control)(Mappa, "_pbp_T06"))
        Assert.Equal({"T2 5001 T1"}, Sala.Righe("SELECT NUMEROTAVOLO_SORG, NUMEROCONTO_DEST, NUMEROTAVOLO_DEST FROM MAP_TAVOLI_UNITI").Rows.Cast(Of DataRow).Select(Function(x) String.Join(" ", x.ItemArray)))
        Banco.Sql("INSERT INTO CONTISCONTRINO (IDCONTO, CODPOSTAZIONE, CODARTICOLO, DESCRIZIONE, QUANTITA, PREZZOUNITARIO) VALUES (5001, @p0, 'ART5001', 'ACQUA', 1, 2)", AppParameters.Postazione)
        Tavolo("T1", 3)
        Sala.Clic(Mappa, Banco.Campo(Of Control)(Mappa, "_pbp_T02"))
        Dim codice As TextBox = Banco.Campo(Of TextBox)(Banco.Campo(Of Control)(_w, "A012_Scontrino1"), "_txtCodArticolo")
        codice.Text = "TOT"
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(codice, {New KeyPressEventArgs(ChrW(Keys.Enter))})
        Application.DoEvents()
        Assert.Equal({"T1 3"}, Sala.Righe("SELECT NUMEROTAVOLO, STATOPRENOTAZIONE FROM MAP_STATO_TAVOLI").Rows.Cast(Of DataRow).Select(Function(x) String.Join(" ", x.ItemArray)))
        Assert.Equal(0, Sala.Righe("SELECT 1 FROM CONTISCONTRINO WHERE IDCONTO = 5001 AND CODPOSTAZIONE = @p0 UNION ALL SELECT 1 FROM MAP_TAVOLI_UNITI", AppParameters.Postazione).Rows.Count)
        Assert.Equal({"Selezionare i tavoli da accorpare"}, Banco.Messaggi.Concat(Sala.Finestre))
    End Sub

    <Fact>
    Public Sub A183_PrenotazioniDeiTavoliEStampa()
        Sala.Clic(_w, Banco.Campo(Of Control)(_w, "_pbp_T01"))
        For Each t In {"T1", "T2"}
            Tavolo(t)
            Sala.Dialogo = Sub(f)
                               ' the list's refresh timer is not under test
                               Banco.Campo(Of Timer)(f, "_timerAggiorna").Stop()
                               ' name and party as the keyboard and keypad give them
                               Banco.Campo(Of Label)(f, "_lblNomePrenotazione").Text = "Sig. " & t
                               Banco.Campo(Of Label)(f, "_lblPersone").Text = "4"
                               ' at half past midnight closing the map's day (06:00 to 06:00), as the date and
                               ' time selectors set it: ahead of the clock and on the map's day at any hour
                               Dim p = CType(f, A183_MapTouch_Prenotazioni)
                               p.DATA_PRENOTAZIONE = Mappa.DATA_ATTUALE.AddDays(1)
                               p.ORE = 0 : p.MINUTI = 30
                               Banco.Clic(f, "_btnInserisciPrenotazione")
                           End Sub
            Sala.Clic(Mappa, Banco.Campo(Of Control)(Mappa, "_pbp_T03"))
        Next
        ' T1's party grows by one (+) and is seated (Arrivo): the table is occupied with its covers
        Tavolo("T1", 1)
        Sala.Clic(Mappa, Banco.Campo(Of Control)(Mappa, "_pbp_S02"))
        Tavolo("T1", 1)
        Sala.Clic(Mappa, Banco.Campo(Of Control)(Mappa, "_pbp_S01"))
        ' T2's reservation moves to T3 (Sposta: source, then destination)
        For Each t In {"T2", "T3"}
            Tavolo(t, If(t = "T2", 1, 0))
            Sala.Clic(Mappa, Banco.Campo(Of Control)(Mappa, "_pbp_S05"))
        Next
        Dim r = Sala.Righe("SELECT NUMEROTAVOLO, NOMEPRENOTAZIONE, POSTIPRENOTATI, POSTIOCCUPATI, STATOPRENOTAZIONE FROM MAP_STATO_TAVOLI ORDER BY 1")
        Assert.Equal({"T1 Sig. T1 5 5 2", "T3 Sig. T2 4 0 1"}, r.Rows.Cast(Of DataRow).Select(Function(x) String.Join(" ", x.ItemArray)))

        ' the bookings printout of the whole day (no filter), through the report stand-in
        Dim pdf As String = Path.Combine(Path.GetTempPath(), "a183-" & Now.Ticks & ".pdf")
        Dim testo As String = Nothing
        Sala.Dialogo = Sub(f)
                           Banco.Campo(Of Timer)(f, "_timerAggiorna").Stop()
                           Banco.Campo(Of RadioButton)(f, "_rb_prenotazioni").Checked = True
                           Banco.Campo(Of RadioButton)(f, "_rdbNessunFiltro").Checked = True
                           ' the viewer exports the report and it is read back once written
                           Sala.Dialogo = Sub(v)
                                              CType(v, NuovaReportViewer).EsportazioneReport(pdf)
                                              v.Close()
                                              If File.Exists(pdf) Then testo = Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(pdf)) : File.Delete(pdf)
                                          End Sub
                           Banco.Clic(f, "_bn_Anteprima")
                           f.Close()
                       End Sub
        Sala.Clic(Mappa, Banco.Campo(Of Control)(Mappa, "_pbp_T03"))
        Sala.Attendi(Function() testo IsNot Nothing)
        Assert.Contains("Report: Mappa_stampe_prenotazioni", testo)
        Assert.Contains("Sig. T1 | T1 | 5 |", testo)
        Assert.Contains("Sig. T2 | T3 | 4 |", testo)
    End Sub

    ''' <summary>The booking's name typed on the on-screen keyboard (V014) from A183: the keyboard's display, a line of its font high (Mono draws no line that does not fit), shows it.</summary>
    <Fact>
    Public Sub A183_NomeDallaTastiera_MostratoNelDisplay()
        Dim display As String = Nothing
        Sala.Clic(_w, Banco.Campo(Of Control)(_w, "_pbp_T01"))
        Tavolo("T1")
        Sala.Dialogo = Sub(f)
                           Banco.Campo(Of Timer)(f, "_timerAggiorna").Stop()
                           Sala.Dialogo = Sub(k)
                                              ' Lock, then N E R I
                                              Dim tasti = Banco.Campo(Of Control)(k, "_keyboard")
                                              For Each t In {"_Key_030", "_Key_050", "_Key_019", "_Key_020", "_Key_024"}
                                                  Sala.Clic(tasti, Banco.Campo(Of Control)(tasti, t))
                                              Next
                                              Dim l = Banco.Campo(Of Label)(k, "_lblDisplay")
                                              display = l.Text & If(l.ClientSize.Height < l.Font.Height, ": " & l.ClientSize.Height & " px < " & l.Font.Height, "")
                                              k.Close()
                                          End Sub
                           Banco.Clic(f, "_lblNomePrenotazione")
                           f.Close()
                       End Sub
        Sala.Clic(Mappa, Banco.Campo(Of Control)(Mappa, "_pbp_T03"))
        Assert.Equal("NERI", display)
    End Sub

    <Fact>
    Public Sub A184_PrenotazioniDAsporto()
        Banco.Sql("DELETE FROM MAP_ASPORTO")
        Dim messaggi As String() = Nothing
        For Each nome In {"Neri", "Gialli", ""}
            Sala.Dialogo = Sub(f)
                               Banco.Campo(Of Label)(f, "_lblNomePrenotazione").Text = nome
                               Banco.Clic(f, "_btnInserisci")
                               ' a booking with no name is refused, and the window stays open
                               If nome = "" Then
                                   messaggi = Banco.Messaggi.ToArray()
                                   f.Close()
                               End If
                           End Sub
            Sala.Clic(_w, Banco.Campo(Of Control)(_w, "_pbp_X08"))
        Next
        Dim r = Sala.Righe("SELECT NOMEPRENOTAZIONE, NUMEROCONTO FROM MAP_ASPORTO ORDER BY NUMEROCONTO")
        Assert.Equal({"Neri 7001", "Gialli 7002"}, r.Rows.Cast(Of DataRow).Select(Function(x) x(0) & " " & x(1)))
        Assert.Equal({"Inserire il nome di chi prenota"}, messaggi)
        ' the last booking's bill is the till's active one
        Assert.Equal(7002L, _w.SCONTRINO_GetIdContoAttivo())
    End Sub

    ''' <summary>A take-away booking the database fails to store (its table out of reach): the till's
    ''' bill stays as it was and the window stays open, the booking not done.</summary>
    <Fact>
    Public Sub A184_PrenotazioneNonRegistrata_FinestraResta()
        Dim conto = _w.SCONTRINO_GetIdContoAttivo()
        Dim aperta As Boolean
        Sala.Dialogo = Sub(f)
                           Banco.Campo(Of Label)(f, "_lblNomePrenotazione").Text = "Neri"
                           Banco.Sql("RENAME TABLE MAP_ASPORTO TO MAP_ASPORTO_FUORI")
                           Try
                               Banco.Clic(f, "_btnInserisci")
                           Finally
                               Banco.Sql("RENAME TABLE MAP_ASPORTO_FUORI TO MAP_ASPORTO")
                           End Try
                           aperta = f.Visible
                           f.Close()
                       End Sub
        Sala.Clic(_w, Banco.Campo(Of Control)(_w, "_pbp_X08"))
        Assert.True(aperta)
        Assert.Equal(conto, _w.SCONTRINO_GetIdContoAttivo())
    End Sub

    ''' <summary>A take-away booking for a new customer (B015 from A184's known-customer key): the tax code
    ''' searched finds no one, the provisional customer is made, and it is the booking's customer.</summary>
    <Fact>
    Public Sub A184_ClienteProvvisorioDaB015_ClienteDellaPrenotazione()
        Banco.Sql("DELETE FROM CLIENTI WHERE CODFISC = 'RSSMRA80A01H501U'")
        Dim codice As String = "", nome As String = ""
        Sala.Dialogo = Sub(f)
                           Sala.Dialogo = Sub(c)
                                              Banco.Campo(Of RadioButton)(c, "_rdbCFISC").Checked = True
                                              Banco.Campo(Of TextBox)(c, "_txtRicercaCliente").Text = "RSSMRA80A01H501U"
                                          End Sub
                           Banco.Clic(f, "_btnClienteNoto")
                           codice = Banco.Campo(Of Label)(f, "_lblCodiceClienteNoto").Text
                           nome = Banco.Campo(Of Label)(f, "_lblNomePrenotazione").Text
                           f.Close()
                       End Sub
        Sala.Clic(_w, Banco.Campo(Of Control)(_w, "_pbp_X08"))
        Assert.Equal("CFIS RSSMRA80A01H501U", nome)
        Assert.Equal(CStr(Sala.Righe("SELECT CODICE FROM CLIENTI WHERE CODFISC = 'RSSMRA80A01H501U'").Rows.Cast(Of DataRow).Single()(0)), codice)
    End Sub

    <Fact>
    Public Sub A181_A182_ProgrammazioneDiSaleETavoli()
        Sala.Clic(_w, Banco.Campo(Of Control)(_w, "_pbp_T01"))
        Sala.Clic(Mappa, Banco.Campo(Of Control)(Mappa, "_pbp_T07_Check"))
        ' an empty room slot opens the room's programming (A181)
        Sala.Dialogo = Sub(f)
                           Banco.Campo(Of TextBox)(f, "_txtDescrizione").Text = "TERRAZZA"
                           Banco.Clic(f, "_bnInserisce")
                       End Sub
        Sala.Clic(Mappa, Banco.Campo(Of Control)(Mappa, "_GRUPPO02"))
        ' a tap on an empty place of the room opens a new table's programming (A182)
        Dim touch = Banco.Campo(Of MapTouch)(Mappa, "_CTRLTouch")
        For Each t In {"T9", "T10"}
            Sala.Dialogo = Sub(f)
                               Banco.Campo(Of TextBox)(f, "_txtNomeTavolo").Text = t
                               Banco.Clic(f, "_bnInserisce")
                           End Sub
            GetType(Control).GetMethod("OnMouseMove", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(touch, {New MouseEventArgs(MouseButtons.None, 0, If(t = "T9", 35, 245), 35, 0)})
            Sala.Clic(touch, touch)
        Next
        Assert.Equal({"1 SALA", "2 TERRAZZA"}, Sala.Righe("SELECT NUMGRUPPO, DESCRIZIONE FROM MAP_TOUCH_GRUPPI ORDER BY 1").Rows.Cast(Of DataRow).Select(Function(x) x(0) & " " & x(1)))
        Assert.Equal({"T10", "T9"}, Sala.Righe("SELECT NUMEROTAVOLO FROM MAP_TOUCH_PULSANTI WHERE NUMGRUPPO = 2 ORDER BY 1").Rows.Cast(Of DataRow).Select(Function(x) CStr(x(0))))
        ' out of programming, the new T9 is occupied: its own table bill goes to the till
        Sala.Clic(Mappa, Banco.Campo(Of Control)(Mappa, "_pbp_T07_Check"))
        Tavolo("T9")
        Sala.Dialogo = Sub(k)
                           Banco.Clic(k, "_btn2")
                           Banco.Clic(k, "_btnInvio")
                       End Sub
        Sala.Clic(Mappa, Banco.Campo(Of Control)(Mappa, "_pbp_S04"))
        Assert.Equal(5004L, _w.SCONTRINO_GetIdContoAttivo())
        Assert.Empty(Banco.Messaggi)
    End Sub
End Class
