Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>
''' The beach jobs from the main window (section X02, tiles P01-P11), logged in behind the licence
''' check with the beach module on; results read back from the database.
''' </summary>
Public Class SpiaggiaPrincipaleTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so every test gets its own main
    ''' window from Sala.Principale. That call resets Banco, starts a fresh 50 ms dialog timer,
    ''' switches the restaurant and beach modules on and logs ADMIN in. If the login does not end
    ''' with OK, the constructor throws with Banco's messages and the test fails before its body
    ''' runs.
    ''' </summary>
    Private ReadOnly _w As A010_Principale = Sala.Principale()
    ''' <summary>
    ''' This is the last eight decimal digits of the clock's tick count, fixed once per test. For
    ''' example, 638000000012345678 Mod 100000000 gives "12345678", and leading zeros are dropped.
    ''' Every row a test inserts carries it in a code or name, and the queries filter on it with
    ''' LIKE, so rows from earlier runs do not enter the results.
    ''' </summary>
    Private ReadOnly _sigla As String = (Now.Ticks Mod 100000000L).ToString()

    ''' <summary>
    ''' Only the window is disposed here. Sala's dialog timer keeps ticking until the next
    ''' Sala.Principale disposes it and makes a new one.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        _w.Dispose()
    End Sub

    ''' <summary>
    ''' The helper finds the control by its field name through Banco.Campo, sets its Text as typing
    ''' would and returns it. The caller can use the result, or ignore it as the tests here do.
    ''' </summary>
    Private Shared Function Testo(Of T As Control)(ByVal f As Form, ByVal nome As String, ByVal valore As String) As T
        Dim c = Banco.Campo(Of T)(f, nome)
        c.Text = valore
        Return c
    End Function

    <Fact>
    Public Sub P01_ClientiInseritiDallaSpiaggia()
        ' The dialog handler fills this in later, on the UI thread, while Tessera's click is still
        ' inside the form's modal loop. If the P01 form never opens, it stays Nothing and the
        ' final comparison fails.
        Dim messaggi As String() = Nothing
        ' Sala.Rispondi hands this handler to the first new modal window and clears Dialogo. It
        ' therefore answers the P01 form only. Any later modal window that finds Dialogo empty is
        ' cancelled and its name is added to Sala.Finestre.
        Sala.Dialogo = Sub(f)
                           ' Two customers share the first name Mario, and each business name ends
                           ' in " " & _sigla. The query below then finds exactly these two,
                           ' provided the nameless one further down is refused.
                           For Each nome In {"Rossi", "Verdi"}
                               Testo(Of TextBox)(f, "_txtNome", "Mario")
                               Testo(Of TextBox)(f, "_txtCognome", nome)
                               Testo(Of TextBox)(f, "_txtRagioneSociale", nome & " " & _sigla)
                               Testo(Of TextBox)(f, "_txtCellulare2", "333")
                               ' NESSUNA is the agreement chosen on the form, and the check below
                               ' expects it stored in CLIENTI as CONV00000000000.
                               Testo(Of ComboBox)(f, "_cmbComune", "Rimini")
                               Testo(Of ComboBox)(f, "_cmbConvenzione", "NESSUNA")
                               ' Each pass clicks the same insert button, so the loop writes one
                               ' customer per surname.
                               Banco.Clic(CType(f, Form), "_bnInserisce")
                           Next
                           ' a customer with no name is refused with its message
                           Testo(Of TextBox)(f, "_txtRagioneSociale", "Bianchi " & _sigla)
                           ' Only the business name is set for Bianchi, and the query's single
                           ' pair of rows shows that this insert wrote nothing.
                           Banco.Clic(CType(f, Form), "_bnInserisce")
                           ' Banco.Messaggi is copied at this point, so the search and update that
                           ' follow cannot add to what the final assertion compares. The test
                           ' expects exactly one message from the refused insert.
                           messaggi = Banco.Messaggi.ToArray()
                           ' Verdi found through the general search (Z010) and updated
                           SpiaggiaRegistriTests.Trova(f, "_bnRicerca", "Verdi " & _sigla)
                           ' The new mobile number goes on the record the search loaded.
                           Testo(Of TextBox)(f, "_txtCellulare2", "444")
                           ' The insert button now saves the loaded customer. The test passes only
                           ' if this updates Verdi rather than adding a third row, with Verdi's
                           ' CELLULARE2 ending as 444 and Rossi's staying 333.
                           Banco.Clic(CType(f, Form), "_bnInserisce")
                           ' Closing ends the form's ShowDialog loop, so the click inside Tessera
                           ' returns and the test goes on to its query.
                           f.Close()
                       End Sub
        ' Tessera clicks the beach section only when it is not showing already, then clicks the
        ' visible tile whose CODE is P01. The call blocks until the handler above closes the form,
        ' because the click runs the form's modal loop, and the timer's ticks inside that loop
        ' post the handler.
        Sala.Tessera(_w, "P01")
        ' The JOIN keeps a customer only when the same code exists in the main CLIENTI and in
        ' IxnedorDb.CLIENTI, so both writes are checked at once. ORDER BY 1 puts Rossi before
        ' Verdi.
        Dim r = Sala.Righe("SELECT c.DENOMINAZIONE, c.COMUNE, c.CELLULARE2, c.CODCONVENZIONE, x.RAGSOC FROM CLIENTI c " &
                           "JOIN IxnedorDb.CLIENTI x ON x.CODICE = c.CODICE WHERE c.DENOMINAZIONE LIKE @p0 ORDER BY 1", "% " & _sigla)
        ' Exactly two names, in this order, must come back for this run's suffix.
        Assert.Equal({"Rossi " & _sigla, "Verdi " & _sigla}, r.Rows.Cast(Of DataRow).Select(Function(x) CStr(x(0))))
        Assert.All(r.Rows.Cast(Of DataRow), Sub(x)
                                                 ' Three columns are joined with "|" so one assertion
                                                 ' covers them. For "Verdi 12345678" the expected
                                                 ' text is "Rimini|444|CONV00000000000", and for
                                                 ' Rossi it is the same with 333.
                                                 Assert.Equal("Rimini|" & If(CStr(x(0)).StartsWith("Verdi"), "444", "333") & "|CONV00000000000", x(1) & "|" & x(2) & "|" & x(3))
                                                 ' The beach database's RAGSOC must match the main
                                                 ' table's DENOMINAZIONE.
                                                 Assert.Equal(x(0), x(4))
                                             End Sub)
        ' The snapshot must hold that single message and nothing else.
        Assert.Equal({_DG("06050511")}, messaggi)
    End Sub

    ''' <summary>The customer captions of P01 and of the booking form's customer box (P04) are as tall as a line of their font: Mono draws no line that does not fit.</summary>
    <Fact>
    Public Sub P01_P04_DidascalieDelClienteAlteUnaRiga()
        ' Each entry is the tile code followed by the label's name, for a label shorter than its
        ' font's line height. An empty list at the end means every caption fits.
        Dim basse As New List(Of String)
        ' A new handler is set on each pass, because Rispondi uses a handler for one window only.
        For Each t In {"P01", "P04"}
            Sala.Dialogo = Sub(f)
                               ' P01's labels sit directly on the form, while P04's are checked
                               ' inside its _grbCliente group only. Controls lists direct children
                               ' only, so labels nested deeper are not examined.
                               Dim box = If(t = "P01", f, Banco.Campo(Of Control)(f, "_grbCliente"))
                               ' A label 13 pixels tall with a 15-pixel font would be recorded,
                               ' for example as "P04" followed by its name.
                               basse.AddRange(box.Controls.OfType(Of Label)().Where(Function(l) l.Height < l.Font.Height).Select(Function(l) t & l.Name))
                               ' Closing lets Tessera return, so the second tile can open on the
                               ' next pass.
                               f.Close()
                           End Sub
            ' On the second pass the beach section is already showing, because both codes start
            ' with P, and Tessera clicks only the tile.
            Sala.Tessera(_w, t)
        Next
        Assert.Empty(basse)
    End Sub

    ''' <summary>Umbrellas 907 and 908 booked from today by two customers (IxnedorDb, as the map shows them).</summary>
    Private Sub DuePrenotazioni()
        ' the umbrellas another test of this class booked before
        Banco.Sql("DELETE o, c FROM IxnedorDb.OMBRELLONI o LEFT JOIN IxnedorDb.OMBRELLONI_CLIENTI c ON c.CODOMBRELLONE = o.CODICE WHERE o.NUMERO IN (907, 908)")
        ' With n as 7 and 8, the codes become OMB, CL and IMP followed by _sigla and the digit,
        ' and the umbrella numbers 907 and 908.
        For Each n In {7, 8}
            Dim c = "CL" & _sigla & n
            ' NUMERO is 900 + n, which is what the map and the reports display.
            Banco.Sql("INSERT INTO IxnedorDb.OMBRELLONI (CODICE, NUMERO) VALUES (@p0, @p1)", "OMB" & _sigla & n, 900 + n)
            Banco.Sql("INSERT INTO IxnedorDb.CLIENTI (CODICE, RAGSOC) VALUES (@p0, @p1)", c, "Cliente" & n & " " & _sigla)
            ' Each booking runs from today to three days later with STATO 0. The bill tests later
            ' price this span as 3 days at 10, giving 30.
            Banco.Sql("INSERT INTO IxnedorDb.IMPEGNI (CODICE, CODCLIENTE, DATAINIZIO, DATAFINE, STATO) VALUES (@p0, @p1, @p2, @p3, 0)",
                      "IMP" & _sigla & n, c, Today, Today.AddDays(3))
            ' This link row is what ties the booking to its umbrella. Without it, neither the map
            ' nor the reports would show the booking on an umbrella.
            Banco.Sql("INSERT INTO IxnedorDb.OMBRELLONI_CLIENTI (CODIMPEGNO, CODOMBRELLONE) VALUES (@p0, @p1)", "IMP" & _sigla & n, "OMB" & _sigla & n)
        Next
    End Sub

    ''' <summary>
    ''' This test prints four reports from P03 and checks that each one holds this run's bookings.
    ''' </summary>
    <Fact>
    Public Sub P03_StampeDellaSpiaggia_DalModelloDellInstallazioneAllEsportazione()
        ' The two bookings supply the codes and customer names that each report must contain.
        DuePrenotazioni()
        ' the sales at noon, inside the day's period (to 23:59) at any hour of the run
        For Each n In {7, 8}
            ' Each sale is tied to its booking through IMPEGNO, which is how the booking code
            ' reaches the sales report.
            Banco.Sql("INSERT INTO MOVIMENTI_SPIAGGIA (CODICE, DATA, IMPORTO, IMPEGNO) VALUES (@p0, @p1, 30, @p2)", "MOV" & _sigla & n, Today.AddHours(12), "IMP" & _sigla & n)
        Next
        ' Exported text is keyed by report button, and a report whose PDF never appears leaves no
        ' entry, so the count check below catches it.
        Dim stampe As New Dictionary(Of String, String)
        ' The handler drives the whole P03 form, one report after another, before closing it.
        Sala.Dialogo = Sub(f)
                           ' the wait picture's timer is not under test
                           Banco.Campo(Of Timer)(f, "_tmrThread").Stop()
                           ' The four report buttons are handled in turn within the same P03
                           ' window.
                           For Each bottone In {"_btnVendite", "_btnVenditeDettagliate", "_btnSituazioneMappa", "_btnCalendarioPrenotazioni"}
                               ' The temporary PDF has a name unique to this run and button, for
                               ' example "p050-12345678_btnVendite.pdf".
                               Dim pdf As String = Path.Combine(Path.GetTempPath(), "p050-" & _sigla & bottone & ".pdf")
                               ' the period starts cleared to today (Cancella), then the report's tab
                               Banco.Clic(f, "_btnCancella")
                               Banco.Clic(f, bottone)
                               ' the report's thread exports it and reads it back, once written
                               Dim testo As String = Nothing
                               ' The outer handler was used up on the P03 form. This new handler
                               ' answers the next modal window, the report viewer that _btnEsegui
                               ' opens.
                               Sala.Dialogo = Sub(v)
                                                  ' The viewer writes its report to the chosen PDF
                                                  ' path before the window is closed.
                                                  CType(v, NuovaReportViewer).EsportazioneReport(pdf)
                                                  v.Close()
                                                  ' Code page 28591 is Latin-1, which maps each byte
                                                  ' to one character, so the PDF's uncompressed text
                                                  ' can be searched as a string. The file is deleted
                                                  ' once it has been read.
                                                  If File.Exists(pdf) Then testo = Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(pdf)) : File.Delete(pdf)
                                              End Sub
                               ' This starts the report, whose viewer the nested handler answers.
                               Banco.Clic(f, "_btnEsegui")
                               ' Attendi pumps the message loop, so the timer can fire and the
                               ' viewer handler can run. It gives up after 30 seconds, and in that
                               ' case the report is missing from stampe.
                               Sala.Attendi(Function() testo IsNot Nothing)
                               ' Only a report that was actually exported is stored.
                               If testo IsNot Nothing Then stampe(bottone) = testo
                           Next
                           ' The P03 form closes only after all four reports, so Tessera below
                           ' returns only then.
                           f.Close()
                       End Sub
        ' the console's refresh of the occupied objects is not under test
        Sala.Clic(_w, Banco.Campo(Of Control)(_w, "_pbp_X02"))
        ' This is set before Tessera, which then finds the beach section already open and does not
        ' click X02 again.
        Banco.Campo(Of ConsoleIxnedor.ConsoleIxnedor)(_w, "_consoleIxnedor").ImpostaTimerAggiornamentoOccupati = False
        ' This call blocks until the handler has exported all four reports and closed P03.
        Sala.Tessera(_w, "P03")
        ' Four entries mean that every button produced a readable PDF.
        Assert.Equal(4, stampe.Count)
        ' Each report's name shows up in its exported text after "Report: ".
        Assert.Contains("Report: VenditeSpiaggia_NEW", stampe("_btnVendite"))
        Assert.Contains("Report: VenditeDettagliateSpiaggia_NEW", stampe("_btnVenditeDettagliate"))
        Assert.Contains("Report: Spiaggia_Prenotazioni", stampe("_btnSituazioneMappa"))
        Assert.Contains("Report: PrenotazioneOggetti_NEW", stampe("_btnCalendarioPrenotazioni"))
        ' The loop checks the data of both bookings in every report.
        For Each n In {7, 8}
            ' For n = 7 the sales report must contain "IMP" & _sigla & "7", the booking code of
            ' the sale inserted above.
            Assert.Contains("IMP" & _sigla & n, stampe("_btnVendite"))
            Assert.Contains("Cliente" & n & " " & _sigla, stampe("_btnVenditeDettagliate"))
            ' The map-situation report must list umbrella 907 or 908 together with its customer's
            ' name.
            Assert.Contains("OMBRELLONE 90" & n & " |  | Cliente" & n & " " & _sigla, stampe("_btnSituazioneMappa"))
            Assert.Contains("OMBRELLONE 90" & n & " | Cliente" & n & " " & _sigla, stampe("_btnCalendarioPrenotazioni"))
        Next
        ' the installation folder the templates name is the shipped main root, from the run folder
        Assert.True(Directory.Exists("C:/PROGETTI_RETAIL/MASTER/Reports/Effettivi"))
        ' No message box may have appeared during any of the exports.
        Assert.Empty(Banco.Messaggi)
    End Sub

    ''' <summary>
    ''' This test books an umbrella, a cabin and a site by clicking the main window's map.
    ''' </summary>
    <Fact>
    Public Sub P04_PrenotazioniDaOmbrelloneCabinaESitoDellaMappa()
        ' umbrella 941, cabin 942 and site 943 on the map, free
        Banco.Sql("DELETE FROM IxnedorDb.MAPPE")
        ' Numbers 941 to 943 are removed first, so this run's inserts do not collide with rows
        ' from earlier runs.
        Banco.Sql("DELETE FROM IxnedorDb.OMBRELLONI WHERE NUMERO = 941")
        Banco.Sql("DELETE FROM IxnedorDb.CABINE WHERE NUMERO = 942")
        Banco.Sql("DELETE FROM IxnedorDb.SITI WHERE NUMERO = 943")
        ' Each object gets a code ending in this run's suffix, and the view in the query below
        ' looks objects up by these codes.
        Banco.Sql("INSERT INTO IxnedorDb.OMBRELLONI (CODICE, NUMERO) VALUES (@p0, 941)", "OMB" & _sigla)
        Banco.Sql("INSERT INTO IxnedorDb.CABINE (CODICE, NUMERO) VALUES (@p0, 942)", "CAB" & _sigla)
        Banco.Sql("INSERT INTO IxnedorDb.SITI (CODICE, NUMERO) VALUES (@p0, 943)", "SIT" & _sigla)
        ' Map coordinates count from 1, so columns 5 to 7 of row 3 become the label matrix cells
        ' (4,2), (5,2) and (6,2). The object codes put a leading digit of 1, 2 or 3 before the
        ' number, for umbrella, cabin and site in that order, and the query reads them back as
        ' CODICENUMERICO.
        Banco.Sql("INSERT INTO IxnedorDb.MAPPE (COLONNA, RIGA, CODICEOGGETTO) VALUES (5, 3, 1941), (6, 3, 2942), (7, 3, 3943)")
        ' Clicking X02 shows the beach section, whose map control is read next.
        Sala.Clic(_w, Banco.Campo(Of Control)(_w, "_pbp_X02"))
        ' This is the main window's own map, not the one inside the booking form.
        Dim mappa = Banco.Campo(Of ConsoleIxnedor.ControlloConfigurazioneMappa)(_w, "_mappaIxnedor")
        ' The map's labels are kept in a two-dimensional array indexed by column and row from 0.
        Dim celle = Banco.Campo(Of Label(,))(mappa, "_matriceLabels")
        For Each n In {41, 42, 43}
            ' Each object needs its own handler, because the previous one was used on the previous
            ' booking form.
            Sala.Dialogo = Sub(f)
                               Testo(Of TextBox)(f, "_txtNome", "Anna")
                               Testo(Of TextBox)(f, "_txtCognome", "Spiaggia" & n)
                               Testo(Of TextBox)(f, "_txtRagioneSociale", "Spiaggia" & n & " " & _sigla)
                               Testo(Of ComboBox)(f, "_cmbComune", "Riccione")
                               Testo(Of ComboBox)(f, "_cmbConvenzione", "NESSUNA")
                               ' the cabin for three days (keypad), the umbrella for the day
                               If n = 42 Then Banco.Clic(CType(f, Form), "_bn3") : Banco.Clic(CType(f, Form), "_bnOk")
                               Banco.Clic(CType(f, Form), "_bnInserisce")
                           End Sub
            ' the first click selects the object on the console, the second books it
            For i = 1 To 2
                ' The cell is at n − 37 and row index 2. For n = 41 that gives (4,2), the cell of
                ' map column 5 and row 3, where umbrella 941 sits.
                Banco.Esegui(mappa, "LabelClick", celle(n - 37, 2), EventArgs.Empty)
                ' Pumping messages between the two clicks lets the first selection take effect
                ' before the second click opens the form.
                Application.DoEvents()
            Next
        Next
        ' DATEDIFF returns the booked length in days, and ORDER BY 1 sorts the rows by numeric
        ' code: umbrella, cabin, site.
        Dim r = Sala.Righe("SELECT o.CODICENUMERICO, x.RAGSOC, c.COMUNE, DATEDIFF(o.DATAFINE, o.DATAINIZIO), o.DATAINIZIO FROM IxnedorDb.V_IMPEGNI_OGGETTI o " &
                           "JOIN IxnedorDb.CLIENTI x ON x.CODICE = o.CODCLIENTE JOIN CLIENTI c ON c.CODICE = o.CODCLIENTE WHERE o.CODOGGETTO IN (@p0, @p1, @p2) ORDER BY 1",
                           "OMB" & _sigla, "CAB" & _sigla, "SIT" & _sigla)
        ' The cabin lasts three days from the keypad, while the umbrella and the site keep the
        ' one-day default. A one-day booking therefore ends the day after it starts.
        Assert.Equal({"1941 Spiaggia41 " & _sigla & " Riccione 1", "2942 Spiaggia42 " & _sigla & " Riccione 3", "3943 Spiaggia43 " & _sigla & " Riccione 1"},
                     r.Rows.Cast(Of DataRow).Select(Function(x) x(0) & " " & x(1) & " " & x(2) & " " & x(3)))
        ' Every booking must start today, whatever time the run happens at.
        Assert.All(r.Rows.Cast(Of DataRow), Sub(x) Assert.Equal(Today, CDate(x(4)).Date))
        Assert.Empty(Banco.Messaggi)
    End Sub

    ''' <summary>The customer of a new booking, as the user types it on the booking form.</summary>
    Private Sub Cliente(ByVal f As Form, ByVal nome As String)
        ' All bookings made with this helper share the first name Anna and the town Riccione. The
        ' queries find them by the business name, the given name followed by " " & _sigla.
        Testo(Of TextBox)(f, "_txtNome", "Anna")
        Testo(Of TextBox)(f, "_txtCognome", nome)
        Testo(Of TextBox)(f, "_txtRagioneSociale", nome & " " & _sigla)
        Testo(Of ComboBox)(f, "_cmbComune", "Riccione")
        ' NESSUNA keeps the customer without an agreement, so the bill tests can add one where
        ' they need it.
        Testo(Of ComboBox)(f, "_cmbConvenzione", "NESSUNA")
    End Sub

    ''' <summary>Accessories LETTINO and SDRAIO (the booking form's strip, in name order).</summary>
    Private Sub DueAccessori()
        ' The table is cleared first, so the booking form's strip holds only these two
        ' accessories.
        Banco.Sql("DELETE FROM IxnedorDb.ACCESSORI")
        ' LETTINO sorts before SDRAIO, so on the form's strip _acc00 is the lounger and _acc01 the
        ' deckchair.
        For Each a In {"LETTINO", "SDRAIO"}
            ' a(0) is the first letter, so the codes end in L or S after _sigla, and the LIKE
            ' filters in later queries match both.
            Banco.Sql("INSERT INTO IxnedorDb.ACCESSORI (CODICE, DENOMINAZIONE, QUANTITA) VALUES (@p0, @p1, 5)", "ACC" & _sigla & a(0), a)
        Next
    End Sub

    ''' <summary>
    ''' This test books accessories and an umbrella from inside the booking form.
    ''' </summary>
    <Fact>
    Public Sub P04_AccessoriEOmbrelloneDalModuloDellaPrenotazione()
        ' The accessory codes this inserts are what the query below filters on.
        DueAccessori()
        Banco.Sql("DELETE FROM IxnedorDb.MAPPE")
        Banco.Sql("DELETE o, c FROM IxnedorDb.OMBRELLONI o LEFT JOIN IxnedorDb.OMBRELLONI_CLIENTI c ON c.CODOMBRELLONE = o.CODICE WHERE o.NUMERO = 951")
        ' Umbrella 951 is the only object on the map, at column 2 and row 1.
        Banco.Sql("INSERT INTO IxnedorDb.OMBRELLONI (CODICE, NUMERO) VALUES (@p0, 951)", "OMB" & _sigla)
        ' That position is the matrix cell (1,0) of the form's own map.
        Banco.Sql("INSERT INTO IxnedorDb.MAPPE (COLONNA, RIGA, CODICEOGGETTO) VALUES (2, 1, 1951)")
        Sala.Dialogo = Sub(f)
                           Cliente(f, "Accessori")
                           ' two days (keypad), the free umbrella on the form's map, two loungers and a deckchair from the strip
                           Banco.Clic(CType(f, Form), "_bn2") : Banco.Clic(CType(f, Form), "_bnOk")
                           ' The booking form carries its own map control, separate from the main
                           ' window's.
                           Dim m = Banco.Campo(Of ConsoleIxnedor.ControlloConfigurazioneMappa)(f, "_ctrlMappa")
                           ' One click on cell (1,0) picks umbrella 951 for this booking.
                           Banco.Esegui(m, "LabelClick", Banco.Campo(Of Label(,))(m, "_matriceLabels")(1, 0), EventArgs.Empty)
                           ' Each click on an accessory's picture adds one unit. _acc00 twice
                           ' gives two loungers, and _acc01 once gives one deckchair.
                           For Each a In {"_acc00", "_acc00", "_acc01"}
                               Dim acc = Banco.Campo(Of Control)(f, a)
                               ' The accessory control is passed as the window, so InvokeOnClick
                               ' runs on it with its _picAcc child as the target.
                               Sala.Clic(acc, Banco.Campo(Of Control)(acc, "_picAcc"))
                           Next
                           Banco.Clic(CType(f, Form), "_bnInserisce")
                       End Sub
        ' Opening P04 runs the handler above, which fills in the booking and inserts it.
        Sala.Tessera(_w, "P04")
        ' The query joins each accessory row to its booking, customer and umbrella. DATE(...) =
        ' CURDATE() yields 1 when the accessory starts today.
        Dim r = Sala.Righe("SELECT a.DENOMINAZIONE, ac.QUANTITA, DATE(ac.DATAINIZIO) = CURDATE(), x.RAGSOC, o.NUMERO, DATEDIFF(i.DATAFINE, i.DATAINIZIO) FROM IxnedorDb.ACCESSORI_CLIENTI ac " &
                           "JOIN IxnedorDb.ACCESSORI a ON a.CODICE = ac.CODACCESSORIO JOIN IxnedorDb.IMPEGNI i ON i.CODICE = ac.CODIMPEGNO " &
                           "JOIN IxnedorDb.CLIENTI x ON x.CODICE = i.CODCLIENTE JOIN IxnedorDb.OMBRELLONI_CLIENTI u ON u.CODIMPEGNO = i.CODICE " &
                           "JOIN IxnedorDb.OMBRELLONI o ON o.CODICE = u.CODOMBRELLONE WHERE a.CODICE LIKE @p0 ORDER BY 1", "ACC" & _sigla & "%")
        ' The row "LETTINO 2 1 Accessori 12345678 951 2" reads as two loungers starting today for
        ' the customer on umbrella 951, over a booking of two days.
        Assert.Equal({"LETTINO 2 1 Accessori " & _sigla & " 951 2", "SDRAIO 1 1 Accessori " & _sigla & " 951 2"},
                     r.Rows.Cast(Of DataRow).Select(Function(x) String.Join(" ", x.ItemArray)))
        ' The whole booking must go through without a single message box.
        Assert.Empty(Banco.Messaggi)
    End Sub

    ''' <summary>
    ''' This test makes two bookings, then finds the second through the search and lengthens it.
    ''' </summary>
    <Fact>
    Public Sub P04_PrenotazioneTrovataDallaRicercaEProlungata()
        ' Each booking below uses the lounger that this helper puts in slot _acc00.
        DueAccessori()
        ' two bookings of a lounger (the customer is joined to a booking with its objects)
        For Each nome In {"Primo", "Secondo"}
            ' A new handler is needed for each booking, because each one answers a single form.
            Sala.Dialogo = Sub(f)
                               Cliente(f, nome)
                               Dim acc = Banco.Campo(Of Control)(f, "_acc00")
                               ' One lounger gives each booking an object, which the comment above
                               ' notes it needs.
                               Sala.Clic(acc, Banco.Campo(Of Control)(acc, "_picAcc"))
                               Banco.Clic(CType(f, Form), "_bnInserisce")
                           End Sub
            ' Each pass opens a new P04 form for the customer set in the handler.
            Sala.Tessera(_w, "P04")
        Next
        ' the second found through the general search (Z010) and extended to three days
        Dim caricato As String = Nothing
        ' This handler answers the third P04 form, the one that loads Secondo's booking.
        Sala.Dialogo = Sub(f)
                           ' The search is started with the form's _bnRicerca button.
                           SpiaggiaRegistriTests.Trova(f, "_bnRicerca", "Secondo " & _sigla)
                           ' This records the name the search loaded, to show the right booking is
                           ' the one being changed.
                           caricato = Banco.Campo(Of TextBox)(f, "_txtRagioneSociale").Text
                           ' _bnC clears the keypad, 3 and OK set the length to three days, and
                           ' the insert button saves the booking.
                           For Each b In {"_bnC", "_bn3", "_bnOk", "_bnInserisce"}
                               Banco.Clic(CType(f, Form), b)
                           Next
                       End Sub
        Sala.Tessera(_w, "P04")
        ' The search must have loaded Secondo's business name.
        Assert.Equal("Secondo " & _sigla, caricato)
        ' The query returns every booking whose customer name ends in this run's suffix.
        Dim r = Sala.Righe("SELECT x.RAGSOC, DATEDIFF(i.DATAFINE, i.DATAINIZIO) FROM IxnedorDb.IMPEGNI i JOIN IxnedorDb.CLIENTI x ON x.CODICE = i.CODCLIENTE " &
                           "WHERE x.RAGSOC LIKE @p0 ORDER BY 1", "% " & _sigla)
        ' Exactly two rows, with Primo still at 1 day and Secondo at 3, show that the extension
        ' updated the existing booking rather than adding a new one.
        Assert.Equal({"Primo " & _sigla & " 1", "Secondo " & _sigla & " 3"}, r.Rows.Cast(Of DataRow).Select(Function(x) String.Join(" ", x.ItemArray)))
        Assert.Empty(Banco.Messaggi)
    End Sub

    ''' <summary>
    ''' This test picks an existing customer through the search and books for that customer.
    ''' </summary>
    <Fact>
    Public Sub P04_ClienteDellaPrenotazioneSceltoDallaRicerca()
        DueAccessori()
        For Each n In {1, 2}
            ' Both customers exist in the main CLIENTI table with the town Cattolica and the
            ' CONV00000000000 agreement before the form opens.
            Banco.Sql("INSERT INTO CLIENTI (CODICE, DENOMINAZIONE, NOME, COGNOME, COMUNE, CODCONVENZIONE) VALUES (@p0, @p1, 'Anna', @p2, 'Cattolica', 'CONV00000000000')", "CZ" & _sigla & n, "Ricerca" & n & " " & _sigla, "Ricerca" & n)
            ' The same codes go into IxnedorDb.CLIENTI, so the customers also exist in the beach
            ' database.
            Banco.Sql("INSERT INTO IxnedorDb.CLIENTI (CODICE, RAGSOC) VALUES (@p0, @p1)", "CZ" & _sigla & n, "Ricerca" & n & " " & _sigla)
        Next
        ' the second customer picked through the general search (Z010), then booked with a lounger
        Dim letto As String = Nothing
        ' The handler answers the P04 form, searching for the customer before booking.
        Sala.Dialogo = Sub(f)
                           ' The customer search is started from _bnRicercaCliente, unlike the
                           ' booking search of the previous test.
                           SpiaggiaRegistriTests.Trova(f, "_bnRicercaCliente", "Ricerca2 " & _sigla)
                           ' The five fields are joined into one string, to check what the search
                           ' filled in.
                           letto = String.Join(" ", {"_txtNome", "_txtCognome", "_txtRagioneSociale", "_cmbComune", "_cmbConvenzione"}.Select(Function(c) Banco.Campo(Of Control)(f, c).Text))
                           ' Slot _acc00 holds the lounger, which gives this booking its object.
                           Dim acc = Banco.Campo(Of Control)(f, "_acc00")
                           Sala.Clic(acc, Banco.Campo(Of Control)(acc, "_picAcc"))
                           Banco.Clic(CType(f, Form), "_bnInserisce")
                       End Sub
        Sala.Tessera(_w, "P04")
        ' The stored agreement code CONV00000000000 appears in the combo as NESSUNA, and the town
        ' comes from the stored customer, not from the Cliente helper.
        Assert.Equal("Anna Ricerca2 Ricerca2 " & _sigla & " Cattolica NESSUNA", letto)
        ' LIKE "CZ" & _sigla & "_" matches one extra character, the 1 or the 2, and only customer
        ' 2 may hold a booking.
        Assert.Equal({"CZ" & _sigla & "2"}, Sala.Righe("SELECT CODCLIENTE FROM IxnedorDb.IMPEGNI WHERE CODCLIENTE LIKE @p0", "CZ" & _sigla & "_").Rows.Cast(Of DataRow).Select(Function(x) CStr(x(0))))
        ' Two rows in total show that booking an existing customer did not create a duplicate
        ' customer.
        Assert.Equal(2, Sala.Righe("SELECT 1 FROM CLIENTI WHERE DENOMINAZIONE LIKE @p0", "Ricerca_ " & _sigla).Rows.Count)
        Assert.Empty(Banco.Messaggi)
    End Sub

    ''' <summary>
    ''' This test books from the map, then reopens the booking and changes its umbrella, accessory
    ''' and length.
    ''' </summary>
    <Fact>
    Public Sub P04_PrenotazioneRiapertaDallaMappaEModificata()
        DueAccessori()
        ' The whole map is cleared, so the two umbrellas below are the only objects on it.
        Banco.Sql("DELETE FROM IxnedorDb.MAPPE")
        Banco.Sql("DELETE o, c FROM IxnedorDb.OMBRELLONI o LEFT JOIN IxnedorDb.OMBRELLONI_CLIENTI c ON c.CODOMBRELLONE = o.CODICE WHERE o.NUMERO IN (961, 962)")
        ' Umbrellas 961 and 962 go to columns 1 and 2 of row 1, which are the cells (0,0) and
        ' (1,0).
        For Each n In {1, 2}
            Banco.Sql("INSERT INTO IxnedorDb.OMBRELLONI (CODICE, NUMERO) VALUES (@p0, @p1)", "OMB" & _sigla & n, 960 + n)
            Banco.Sql("INSERT INTO IxnedorDb.MAPPE (COLONNA, RIGA, CODICEOGGETTO) VALUES (@p0, 1, @p1)", n, 1960 + n)
        Next
        ' The X02 click shows the console and map used next.
        Sala.Clic(_w, Banco.Campo(Of Control)(_w, "_pbp_X02"))
        ' the console's timer would mark today's booking occupied, which the map then leaves closed
        Banco.Campo(Of ConsoleIxnedor.ConsoleIxnedor)(_w, "_consoleIxnedor").ImpostaTimerAggiornamentoOccupati = False
        ' This is the main window's map, whose cells are read next.
        Dim mappa = Banco.Campo(Of ConsoleIxnedor.ControlloConfigurazioneMappa)(_w, "_mappaIxnedor")
        ' This label is kept, because it is clicked for the booking and again later to reopen it.
        Dim ombrellone961 = Banco.Campo(Of Label(,))(mappa, "_matriceLabels")(0, 0)
        ' umbrella 961 and a lounger booked for the day from the map (select, then book)
        Sala.Dialogo = Sub(f)
                           ' The customer named Modifica is the one the final query looks up.
                           Cliente(f, "Modifica")
                           Dim acc = Banco.Campo(Of Control)(f, "_acc00")
                           Sala.Clic(acc, Banco.Campo(Of Control)(acc, "_picAcc"))
                           ' The insert saves the first booking: one lounger on umbrella 961 for
                           ' the day.
                           Banco.Clic(CType(f, Form), "_bnInserisce")
                       End Sub
        ' The first click selects umbrella 961 and the second books it.
        For i = 1 To 2
            Banco.Esegui(mappa, "LabelClick", ombrellone961, EventArgs.Empty)
            Application.DoEvents()
        Next
        ' the booked umbrella opens its booking: it moves to 962, gains another lounger and lasts four days
        Dim caricato As String = Nothing
        ' This handler must be set before the single click below, which opens the existing
        ' booking.
        Sala.Dialogo = Sub(f)
                           ' This captures the name the reopened booking loaded.
                           caricato = Banco.Campo(Of TextBox)(f, "_txtRagioneSociale").Text
                           Dim m = Banco.Campo(Of ConsoleIxnedor.ControlloConfigurazioneMappa)(f, "_ctrlMappa")
                           ' Cell (0,0) is umbrella 961 and cell (1,0) is umbrella 962 on the
                           ' form's map. The expected result keeps only 962 on the booking.
                           For Each x In {0, 1}
                               Banco.Esegui(m, "LabelClick", Banco.Campo(Of Label(,))(m, "_matriceLabels")(x, 0), EventArgs.Empty)
                           Next
                           Dim acc = Banco.Campo(Of Control)(f, "_acc00")
                           ' A second lounger brings the quantity to two.
                           Sala.Clic(acc, Banco.Campo(Of Control)(acc, "_picAcc"))
                           ' _bnC clears the keypad, 4 and OK set four days, and the booking is
                           ' saved.
                           For Each b In {"_bnC", "_bn4", "_bnOk", "_bnInserisce"}
                               Banco.Clic(CType(f, Form), b)
                           Next
                       End Sub
        ' One click on the booked umbrella 961 reopens its booking through the handler above.
        Banco.Esegui(mappa, "LabelClick", ombrellone961, EventArgs.Empty)
        Application.DoEvents()
        Assert.Equal("Modifica " & _sigla, caricato)
        ' The LEFT JOINs keep a booking that has no umbrella, and GROUP_CONCAT lists each
        ' accessory with its quantity.
        Dim r = Sala.Righe("SELECT o.NUMERO, DATEDIFF(i.DATAFINE, i.DATAINIZIO), (SELECT GROUP_CONCAT(CONCAT(a.DENOMINAZIONE, ' ', ac.QUANTITA)) FROM IxnedorDb.ACCESSORI_CLIENTI ac " &
                           "JOIN IxnedorDb.ACCESSORI a ON a.CODICE = ac.CODACCESSORIO WHERE ac.CODIMPEGNO = i.CODICE) FROM IxnedorDb.IMPEGNI i JOIN IxnedorDb.CLIENTI x ON x.CODICE = i.CODCLIENTE " &
                           "LEFT JOIN IxnedorDb.OMBRELLONI_CLIENTI u ON u.CODIMPEGNO = i.CODICE LEFT JOIN IxnedorDb.OMBRELLONI o ON o.CODICE = u.CODOMBRELLONE WHERE x.RAGSOC = @p0", "Modifica " & _sigla)
        ' A single row "962 4 LETTINO 2" means the booking was updated in place. Two umbrella
        ' links would give two rows.
        Assert.Equal({"962 4 LETTINO 2"}, r.Rows.Cast(Of DataRow).Select(Function(x) String.Join(" ", x.ItemArray)))
        Assert.Empty(Banco.Messaggi)
    End Sub

    ''' <summary>
    ''' This test books loungers by half-hour slots, then reopens and saves the booking unchanged.
    ''' </summary>
    <Fact>
    Public Sub P04_AccessorioAMezzoreRiapertoESalvatoTieneLaQuantita()
        DueAccessori()
        ' The whole map is cleared, so umbrella 985 stands alone on it.
        Banco.Sql("DELETE FROM IxnedorDb.MAPPE")
        Banco.Sql("DELETE o, c FROM IxnedorDb.OMBRELLONI o LEFT JOIN IxnedorDb.OMBRELLONI_CLIENTI c ON c.CODOMBRELLONE = o.CODICE WHERE o.NUMERO = 985")
        ' Umbrella 985 takes cell (0,0), at column 1 and row 1.
        Banco.Sql("INSERT INTO IxnedorDb.OMBRELLONI (CODICE, NUMERO) VALUES (@p0, 985)", "OMB" & _sigla)
        Banco.Sql("INSERT INTO IxnedorDb.MAPPE (COLONNA, RIGA, CODICEOGGETTO) VALUES (1, 1, 1985)")
        Sala.Clic(_w, Banco.Campo(Of Control)(_w, "_pbp_X02"))
        Dim console = Banco.Campo(Of ConsoleIxnedor.ConsoleIxnedor)(_w, "_consoleIxnedor")
        ' The occupied-objects timer is turned off, so the map is not refreshed while the test
        ' runs.
        console.ImpostaTimerAggiornamentoOccupati = False
        Dim mappa = Banco.Campo(Of ConsoleIxnedor.ControlloConfigurazioneMappa)(_w, "_mappaIxnedor")
        ' One click only selects umbrella 985. The booking form is then opened by the console's
        ' Prenotazioni button, not by a second map click.
        Banco.Esegui(mappa, "LabelClick", Banco.Campo(Of Label(,))(mappa, "_matriceLabels")(0, 0), EventArgs.Empty)
        ' umbrella 985 with two loungers from 9:00 to 10:30 on the 27th and the 28th (the accessory's planning)
        Sala.Dialogo = Sub(f)
                           ' The customer named Mezzore is the one the final query looks up.
                           Cliente(f, "Mezzore")
                           Dim acc = Banco.Campo(Of Control)(f, "_acc00")
                           ' Two clicks on the accessory's picture give a quantity of two.
                           Sala.Clic(acc, Banco.Campo(Of Control)(acc, "_picAcc"))
                           Sala.Clic(acc, Banco.Campo(Of Control)(acc, "_picAcc"))
                           ' This nested handler waits for the planning window that the
                           ' accessory's _bnData button opens from inside the booking form.
                           Sala.Dialogo = Sub(p)
                                              ' The planning window has a panel of days and a
                                              ' panel of half-hour slots.
                                              Dim giorni = Banco.Campo(Of Control)(p, "_mplanning"), ore = Banco.Campo(Of Control)(p, "_plnMezzore")
                                              ' Each day cell is selected and given its two slot
                                              ' clicks, then inserted. The check below expects
                                              ' 09:00 to 10:30 saved for each day.
                                              For Each g In {"_pb27", "_pb28"}
                                                  Sala.Clic(giorni, Banco.Campo(Of Control)(giorni, g))
                                                  Sala.Clic(ore, Banco.Campo(Of Control)(ore, "_lbl0930"))
                                                  Sala.Clic(ore, Banco.Campo(Of Control)(ore, "_lbl1030"))
                                                  Banco.Clic(p, "_bnInserisci")
                                              Next
                                              ' Closing the planning window returns control to the
                                              ' booking form.
                                              Banco.Clic(p, "_bnChiudi")
                                          End Sub
                           ' This click runs the planning window's modal loop, where the nested
                           ' handler acts.
                           Sala.Clic(acc, Banco.Campo(Of Control)(acc, "_bnData"))
                           Banco.Clic(CType(f, Form), "_bnInserisce")
                       End Sub
        ' The console's Prenotazioni button opens a new booking for the selected umbrella, and the
        ' first handler answers it.
        Sala.Clic(console, Banco.Campo(Of Control)(console, "_bnPrenotazioni"))
        ' the booking reopened from the console and saved unchanged
        Sala.Dialogo = Sub(f) Banco.Clic(CType(f, Form), "_bnInserisce")
        ' A second click now finds 985 booked and opens that booking, which the one-line handler
        ' saves as it is.
        Sala.Clic(console, Banco.Campo(Of Control)(console, "_bnPrenotazioni"))
        ' ORDER BY 2 sorts the rows by day of the month, so the 27th comes first.
        Dim r = Sala.Righe("SELECT ac.QUANTITA, DAY(ac.DATAINIZIO), TIME(ac.DATAINIZIO), TIME(ac.DATAFINE) FROM IxnedorDb.ACCESSORI_CLIENTI ac " &
                           "JOIN IxnedorDb.IMPEGNI i ON i.CODICE = ac.CODIMPEGNO JOIN IxnedorDb.CLIENTI x ON x.CODICE = i.CODCLIENTE WHERE x.RAGSOC = @p0 ORDER BY 2", "Mezzore " & _sigla)
        ' Both days must keep their quantity of two and their times after the save without
        ' changes.
        Assert.Equal({"2 27 09:00:00 10:30:00", "2 28 09:00:00 10:30:00"}, r.Rows.Cast(Of DataRow).Select(Function(x) String.Join(" ", x.ItemArray)))
        ' Sala.Finestre collects any modal window that found no handler, so this also proves no
        ' unexpected window opened.
        Assert.Empty(Banco.Messaggi.Concat(Sala.Finestre))
    End Sub

    ''' <summary>
    ''' This test books from the console's Prenotazioni button, then moves the booking from the
    ''' planning.
    ''' </summary>
    <Fact>
    Public Sub Console_PrenotaDalPulsanteESpostaDalPlanning()
        ' The whole map is cleared, leaving room for umbrellas 971 and 972.
        Banco.Sql("DELETE FROM IxnedorDb.MAPPE")
        Banco.Sql("DELETE o, c FROM IxnedorDb.OMBRELLONI o LEFT JOIN IxnedorDb.OMBRELLONI_CLIENTI c ON c.CODOMBRELLONE = o.CODICE WHERE o.NUMERO IN (971, 972)")
        For Each n In {1, 2}
            ' Umbrellas 971 and 972 sit at cells (0,0) and (1,0).
            Banco.Sql("INSERT INTO IxnedorDb.OMBRELLONI (CODICE, NUMERO) VALUES (@p0, @p1)", "OMB" & _sigla & n, 970 + n)
            Banco.Sql("INSERT INTO IxnedorDb.MAPPE (COLONNA, RIGA, CODICEOGGETTO) VALUES (@p0, 1, @p1)", n, 1970 + n)
        Next
        ' The X02 click shows the beach map and console.
        Sala.Clic(_w, Banco.Campo(Of Control)(_w, "_pbp_X02"))
        Dim mappa = Banco.Campo(Of ConsoleIxnedor.ControlloConfigurazioneMappa)(_w, "_mappaIxnedor")
        Dim console = Banco.Campo(Of ConsoleIxnedor.ConsoleIxnedor)(_w, "_consoleIxnedor")
        ' umbrella 971 chosen on the map, booked for three days with the console's Prenotazioni
        Banco.Esegui(mappa, "LabelClick", Banco.Campo(Of Label(,))(mappa, "_matriceLabels")(0, 0), EventArgs.Empty)
        ' The keypad sets three days before the booking is saved.
        Sala.Dialogo = Sub(f)
                           Cliente(f, "Planning")
                           For Each b In {"_bnC", "_bn3", "_bnOk", "_bnInserisce"}
                               Banco.Clic(CType(f, Form), b)
                           Next
                       End Sub
        ' Prenotazioni opens the booking form for umbrella 971, which was selected just before.
        Sala.Clic(console, Banco.Campo(Of Control)(console, "_bnPrenotazioni"))
        ' 972, then 971 on the map: the console shows 971's planning, whose day after tomorrow opens
        ' the booking, which moves to 972
        For Each x In {1, 0}
            ' Clicking 972 and then 971 leaves 971 as the last one chosen.
            Banco.Esegui(mappa, "LabelClick", Banco.Campo(Of Label(,))(mappa, "_matriceLabels")(x, 0), EventArgs.Empty)
        Next
        ' This handler answers the booking that the planning cell opens.
        Sala.Dialogo = Sub(f)
                           Dim m = Banco.Campo(Of ConsoleIxnedor.ControlloConfigurazioneMappa)(f, "_ctrlMappa")
                           ' Clicking 971 and then 972 on the form's map leaves only 972 on the
                           ' booking, according to the expected result.
                           For Each x In {0, 1}
                               Banco.Esegui(m, "LabelClick", Banco.Campo(Of Label(,))(m, "_matriceLabels")(x, 0), EventArgs.Empty)
                           Next
                           Banco.Clic(CType(f, Form), "_bnInserisce")
                       End Sub
        ' Today plus two days falls within the booking, which runs from today to three days later.
        Dim giorno = Today.AddDays(2), planning = Banco.Campo(Of ConsoleIxnedor.Planning)(console, "_planning")
        ' The cell name uses 01 for this month and 02 for the next. Today + 2 on the 10th gives
        ' "_pcbM01G12", and on the 30th of a 30-day month it gives "_pcbM02G02".
        Sala.Clic(planning, Banco.Campo(Of Control)(planning, "_pcbM" & If(giorno.Month = Today.Month, "01", "02") & "G" & giorno.Day.ToString("00")))
        ' The query finds Planning's booking through its umbrella link.
        Dim r = Sala.Righe("SELECT o.NUMERO, DATEDIFF(i.DATAFINE, i.DATAINIZIO) FROM IxnedorDb.IMPEGNI i JOIN IxnedorDb.CLIENTI x ON x.CODICE = i.CODCLIENTE " &
                           "JOIN IxnedorDb.OMBRELLONI_CLIENTI u ON u.CODIMPEGNO = i.CODICE JOIN IxnedorDb.OMBRELLONI o ON o.CODICE = u.CODOMBRELLONE WHERE x.RAGSOC = @p0", "Planning " & _sigla)
        ' One row "972 3" means the booking moved to umbrella 972 and kept its three days.
        Assert.Equal({"972 3"}, r.Rows.Cast(Of DataRow).Select(Function(x) String.Join(" ", x.ItemArray)))
        Assert.Empty(Banco.Messaggi.Concat(Sala.Finestre))
    End Sub

    ''' <summary>
    ''' This test changes the console's date with the picker, then goes back to today.
    ''' </summary>
    <Fact>
    Public Sub Console_DataDalSelettoreEOggiMostraChiEsce()
        ' on the beach: 991 leaves today (its last day), 992 stays three days more
        Banco.Sql("DELETE FROM IxnedorDb.MAPPE")
        ' Old links on 991 and 992 are removed with their umbrellas.
        Banco.Sql("DELETE o, c FROM IxnedorDb.OMBRELLONI o LEFT JOIN IxnedorDb.OMBRELLONI_CLIENTI c ON c.CODOMBRELLONE = o.CODICE WHERE o.NUMERO IN (991, 992)")
        For Each n In {1, 2}
            ' Umbrellas 991 and 992 sit at cells (0,0) and (1,0).
            Banco.Sql("INSERT INTO IxnedorDb.OMBRELLONI (CODICE, NUMERO) VALUES (@p0, @p1)", "OMB" & _sigla & n, 990 + n)
            Banco.Sql("INSERT INTO IxnedorDb.MAPPE (COLONNA, RIGA, CODICEOGGETTO) VALUES (@p0, 1, @p1)", n, 1990 + n)
            ' Both bookings started two days ago with STATO 1. DATAFINE is one day after the last
            ' day, as with the one-day bookings above, so 991, ending tomorrow, has today as its
            ' last day.
            Banco.Sql("INSERT INTO IxnedorDb.IMPEGNI (CODICE, CODCLIENTE, DATAINIZIO, DATAFINE, STATO) VALUES (@p0, 'X', @p1, @p2, 1)",
                      "IMP" & _sigla & n, Today.AddDays(-2), Today.AddDays(If(n = 1, 1, 4)))
            Banco.Sql("INSERT INTO IxnedorDb.OMBRELLONI_CLIENTI (CODIMPEGNO, CODOMBRELLONE) VALUES (@p0, @p1)", "IMP" & _sigla & n, "OMB" & _sigla & n)
        Next
        Sala.Clic(_w, Banco.Campo(Of Control)(_w, "_pbp_X02"))
        Dim console = Banco.Campo(Of ConsoleIxnedor.ConsoleIxnedor)(_w, "_consoleIxnedor")
        ' The timer is turned off, so only the date controls change the map's pictures.
        console.ImpostaTimerAggiornamentoOccupati = False
        Dim mappa = Banco.Campo(Of ConsoleIxnedor.ControlloConfigurazioneMappa)(_w, "_mappaIxnedor")
        ' The map's label matrix is read once and used by the lambda below.
        Dim celle = Banco.Campo(Of Label(,))(mappa, "_matriceLabels")
        ' The lambda compares each cell's Image by reference with the map's own pictures and
        ' returns one word per umbrella, 991 first. "esce" marks the selected-umbrella picture,
        ' which is shown for a customer leaving that day.
        Dim immagini = Function() String.Join(" ", {0, 1}.Select(Function(x) If(celle(x, 0).Image Is Banco.Campo(Of Drawing.Image)(mappa, "_immagineOmbrelloneOccupato"), "occupato",
                                                                         If(celle(x, 0).Image Is Banco.Campo(Of Drawing.Image)(mappa, "_immagineOmbrelloneSelezionato"), "esce", "libero"))))
        ' the date label opens the picker: two days on, confirmed
        Sala.Dialogo = Sub(f)
                           ' Two clicks on _btnSuccessivo move the picker two days ahead before
                           ' confirming.
                           Banco.Clic(f, "_btnSuccessivo") : Banco.Clic(f, "_btnSuccessivo")
                           Banco.Clic(f, "_bnConferma")
                       End Sub
        ' The picker opens from the date label, and the handler above answers it.
        Sala.Clic(console, Banco.Campo(Of Control)(console, "_lblData"))
        ' The console now shows today plus two days.
        Assert.Equal(Today.AddDays(2), console.DataVisualizzata.Date)
        ' On that date 991's stay is over, so it shows free, and 992 is still occupied.
        Assert.Equal("libero occupato", immagini())
        ' Oggi: back to today, who leaves today marked
        Sala.Clic(console, Banco.Campo(Of Control)(console, "_bnOggi"))
        ' Oggi brings the console back to today.
        Assert.Equal(Today, console.DataVisualizzata.Date)
        ' Today is 991's last day, so it shows the "esce" picture, while 992 stays occupied.
        Assert.Equal("esce occupato", immagini())
        Assert.Empty(Banco.Messaggi.Concat(Sala.Finestre))
    End Sub

    ''' <summary>
    ''' This test closes two bills from the console, sells entrances and a lounger, and checks the
    ''' receipts on the printer.
    ''' </summary>
    <Fact>
    Public Sub ChiudiConto_DallaConsoleMovimentoEScontrinoSullaStampante_IngressiVenduti()
        ' The bookings run three days, so at 10 a day each bill comes to 30.
        DuePrenotazioni()
        ' 908's customer is on the beach (occupied), so the console closes its bill at once
        Banco.Sql("UPDATE IxnedorDb.IMPEGNI SET STATO = 1 WHERE CODICE = @p0", "IMP" & _sigla & "8")
        ' The tables are cleared so that the checks below see only this test's rows.
        Banco.Sql("DELETE FROM IxnedorDb.INTESTAZIONE_SPIAGGIA")
        Banco.Sql("DELETE FROM IxnedorDb.INGRESSI")
        Banco.Sql("DELETE FROM IxnedorDb.MAPPE")
        Banco.Sql("DELETE FROM LISTINI_SPIAGGIA")
        Banco.Sql("DELETE FROM STAGIONI")
        ' The season runs from ten days ago to 30 days ahead, so it covers the whole of both
        ' bookings.
        Banco.Sql("INSERT INTO STAGIONI (CODICE, DENOMINAZIONE, DATAINIZIO, DATAFINE) VALUES ('ST" & _sigla & "', 'ESTATE', @p0, @p1)", Today.AddDays(-10), Today.AddDays(30))
        ' This price of 10 is what gives the 30 per bill.
        Banco.Sql("INSERT INTO LISTINI_SPIAGGIA (TIPO, CODICESTAGIONE, RIFERIMENTO, PREZZO) VALUES ('OMBRELLONE', 'ST" & _sigla & "', '1', 10)")
        For Each n In {7, 8}
            ' Columns 7 and 8 of row 2 are the cells (6,1) and (7,1), reached below as (n − 1, 1).
            Banco.Sql("INSERT INTO IxnedorDb.MAPPE (COLONNA, RIGA, CODICEOGGETTO) VALUES (@p0, 2, @p1)", n, 1900 + n)
        Next
        ' entrance 6, lounger 5: the season's ticket prices, from the price lists (P07)
        Sala.Dialogo = Sub(f)
                           ' Entrances and loungers use tabs 4 and 5 of _tbcOggetti, each with its
                           ' own season combo and price box.
                           For Each t In {"ING", "LET"}
                               Banco.Campo(Of TabControl)(f, "_tbcOggetti").SelectedIndex = If(t = "ING", 4, 5)
                               Dim combo = Banco.Campo(Of ComboBox)(f, "_cmbStagione" & t)
                               ' OnDropDown is called through reflection, as a user opening the
                               ' list would, before the combo's Items are searched for ESTATE.
                               GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(combo, {EventArgs.Empty})
                               combo.SelectedIndex = combo.Items.IndexOf("ESTATE")
                               ' Entrances cost 6 and loungers 5. The single INGRESSI row below
                               ' therefore totals 6 + 6 + 5 = 17.
                               Testo(Of TextBox)(f, "_txtPrezzoIntero" & t, If(t = "ING", "6", "5"))
                               Banco.Clic(f, "_bnInserisce")
                           Next
                           ' Closing P07 lets Tessera return.
                           f.Close()
                       End Sub
        ' P07 is on the beach section, so Tessera clicks X02 only if needed.
        Sala.Tessera(_w, "P07")
        ' the receipt printer the shipped settings name: a system printer of the stand-in (a folder of its spool)
        Dim spool As String = Path.Combine(If(Environment.GetEnvironmentVariable("WINSTUB_SPOOL"), "/tmp/winspool"), Libreria_Impostazioni._VG_IXNEDOR_Printer)
        ' Files already in the spool are noted first, so only this test's output is counted and
        ' deleted.
        Dim prima = Directory.GetFiles(spool, "*.ps")
        ' The Finally block removes the new spool files even when an assertion fails.
        Try
            Sala.Clic(_w, Banco.Campo(Of Control)(_w, "_pbp_X02"))
            Dim mappa = Banco.Campo(Of ConsoleIxnedor.ControlloConfigurazioneMappa)(_w, "_mappaIxnedor")
            Dim console = Banco.Campo(Of ConsoleIxnedor.ConsoleIxnedor)(_w, "_consoleIxnedor")
            For Each n In {7, 8}
                ' the umbrella chosen on the map shows on the console, whose Chiudi conto opens the bill
                ' (907); the quick close closes it without the window (908)
                Banco.Esegui(mappa, "LabelClick", Banco.Campo(Of Label(,))(mappa, "_matriceLabels")(n - 1, 1), EventArgs.Empty)
                ' For 907 the bill window takes this handler. If the quick close for 908 opens no
                ' window, the handler stays set for the next modal window.
                Sala.Dialogo = Sub(f) Banco.Clic(f, "_bnChiudiConto")
                ' 907 is closed through the bill window and 908 with the quick close.
                Sala.Clic(console, Banco.Campo(Of Control)(console, If(n = 7, "_bnChiudiConto", "_bnChiudiVeloce")))
            Next
            ' two entrances and a lounger sold from the console: the ticket, printed
            For Each b In {"_bnIngressi", "_bnIngressi", "_bnLettinoInt", "_bnChiudiVeloce"}
                Sala.Clic(console, Banco.Campo(Of Control)(console, b))
            Next
            ' INGRESSI was emptied earlier, so its only row must be the ticket's 17.
            Assert.Equal({"17"}, Sala.Righe("SELECT IMPORTO FROM IxnedorDb.INGRESSI").Rows.Cast(Of DataRow).Select(Function(x) CStr(x(0))))
            ' Each booking's closed bill becomes one MOVIMENTI_SPIAGGIA row.
            Dim r = Sala.Righe("SELECT IMPEGNO, IMPORTO FROM MOVIMENTI_SPIAGGIA WHERE IMPEGNO LIKE @p0 ORDER BY 1", "IMP" & _sigla & "%")
            ' Both bills must be recorded at 30.
            Assert.Equal({"IMP" & _sigla & "7 30", "IMP" & _sigla & "8 30"}, r.Rows.Cast(Of DataRow).Select(Function(x) x(0) & " " & x(1)))
            ' Three new .ps files must have reached the spool since the snapshot.
            Assert.Equal(3, Directory.GetFiles(spool, "*.ps").Except(prima).Count())
            Assert.Empty(Banco.Messaggi)
        Finally
            ' Only the files added since the snapshot are deleted.
            For Each f In Directory.GetFiles(spool, "*.ps").Except(prima)
                File.Delete(f)
            Next
        End Try
    End Sub
    ''' <summary>
    ''' This test checks that a customer's agreement is taken off the bill.
    ''' </summary>
    <Fact>
    Public Sub ChiudiConto_ConvenzioneDelClienteSulSaldo()
        ' agreement HOTEL: 5 off the beach bill; umbrella 995 on the map, at 10 a day this season
        Banco.Sql("INSERT INTO CONVENZIONI (CODICE, DENOMINAZIONE, SCONTO) VALUES (@p0, @p1, 5)", "CV" & _sigla, "HOTEL " & _sigla)
        ' The map is cleared so that umbrella 995 stands alone at cell (0,0).
        Banco.Sql("DELETE FROM IxnedorDb.MAPPE")
        Banco.Sql("DELETE o, c FROM IxnedorDb.OMBRELLONI o LEFT JOIN IxnedorDb.OMBRELLONI_CLIENTI c ON c.CODOMBRELLONE = o.CODICE WHERE o.NUMERO = 995")
        Banco.Sql("INSERT INTO IxnedorDb.OMBRELLONI (CODICE, NUMERO) VALUES (@p0, 995)", "OMB" & _sigla)
        Banco.Sql("INSERT INTO IxnedorDb.MAPPE (COLONNA, RIGA, CODICEOGGETTO) VALUES (1, 1, 1995)")
        Banco.Sql("DELETE FROM LISTINI_SPIAGGIA")
        Banco.Sql("DELETE FROM STAGIONI")
        ' The season covers today, so the price of 10 applies to a booking made today.
        Banco.Sql("INSERT INTO STAGIONI (CODICE, DENOMINAZIONE, DATAINIZIO, DATAFINE) VALUES ('ST" & _sigla & "', 'ESTATE', @p0, @p1)", Today.AddDays(-10), Today.AddDays(30))
        Banco.Sql("INSERT INTO LISTINI_SPIAGGIA (TIPO, CODICESTAGIONE, RIFERIMENTO, PREZZO) VALUES ('OMBRELLONE', 'ST" & _sigla & "', '1', 10)")
        Sala.Clic(_w, Banco.Campo(Of Control)(_w, "_pbp_X02"))
        Dim mappa = Banco.Campo(Of ConsoleIxnedor.ControlloConfigurazioneMappa)(_w, "_mappaIxnedor")
        Dim console = Banco.Campo(Of ConsoleIxnedor.ConsoleIxnedor)(_w, "_consoleIxnedor")
        ' The timer is turned off, so the map is not refreshed during the test.
        console.ImpostaTimerAggiornamentoOccupati = False
        ' Rossi, with his agreement, books the umbrella for the day from the map (select, then book)
        Sala.Dialogo = Sub(f)
                           ' The helper picks NESSUNA, and the next line replaces it with the
                           ' agreement.
                           Cliente(f, "Rossi")
                           ' Choosing the agreement by name stores it with the customer.
                           Testo(Of ComboBox)(f, "_cmbConvenzione", "HOTEL " & _sigla)
                           Banco.Clic(CType(f, Form), "_bnInserisce")
                       End Sub
        ' The first click selects umbrella 995 and the second books it for the day.
        For i = 1 To 2
            Banco.Esegui(mappa, "LabelClick", Banco.Campo(Of Label(,))(mappa, "_matriceLabels")(0, 0), EventArgs.Empty)
            Application.DoEvents()
        Next
        ' his bill, closed from the console, takes the agreement's discount
        Dim conto As String = Nothing
        ' The fields are read before the bill is closed. The window is closed after they are read.
        Sala.Dialogo = Sub(f)
                           conto = Banco.Campo(Of TextBox)(f, "_txtConvenzione").Text & " " & Banco.Campo(Of TextBox)(f, "_txtSaldo").Text
                           Banco.Clic(f, "_bnChiudiConto")
                       End Sub
        ' Chiudi conto on the console opens the bill of the selected umbrella 995.
        Sala.Clic(console, Banco.Campo(Of Control)(console, "_bnChiudiConto"))
        ' One day at 10, less the agreement's 5, leaves a balance of 5, with the agreement shown
        ' as −5.
        Assert.Equal("HOTEL " & _sigla & " -5 5", conto)
        Dim r = Sala.Righe("SELECT m.IMPORTO, m.CONVENZIONE FROM MOVIMENTI_SPIAGGIA m JOIN IxnedorDb.IMPEGNI i ON i.CODICE = m.IMPEGNO " &
                           "JOIN IxnedorDb.CLIENTI x ON x.CODICE = i.CODCLIENTE WHERE x.RAGSOC = @p0", "Rossi " & _sigla)
        ' The movement stores the net amount 5 and the agreement's −5.
        Assert.Equal({"5 -5"}, r.Rows.Cast(Of DataRow).Select(Function(x) String.Join(" ", x.ItemArray)))
        Assert.Empty(Banco.Messaggi.Concat(Sala.Finestre))
    End Sub

    ''' <summary>
    ''' This test applies a deposit and then a discount before closing the bill.
    ''' </summary>
    <Fact>
    Public Sub ChiudiConto_AccontoEScontoSulSaldo()
        DuePrenotazioni()
        Banco.Sql("DELETE FROM IxnedorDb.MAPPE")
        Banco.Sql("DELETE FROM LISTINI_SPIAGGIA")
        Banco.Sql("DELETE FROM STAGIONI")
        ' the season starts on the booking's first day, at the time of day SpiaggiaStagioni saves with it
        Banco.Sql("INSERT INTO STAGIONI (CODICE, DENOMINAZIONE, DATAINIZIO, DATAFINE) SELECT 'ST" & _sigla & "', 'ESTATE', DATE(DATAINIZIO) + INTERVAL 5658 SECOND, " &
                  "DATAINIZIO + INTERVAL 30 DAY FROM IxnedorDb.IMPEGNI WHERE CODICE = @p0", "IMP" & _sigla & "7")
        ' The umbrella price of 10 over three days makes the bill 30.
        Banco.Sql("INSERT INTO LISTINI_SPIAGGIA (TIPO, CODICESTAGIONE, RIFERIMENTO, PREZZO) VALUES ('OMBRELLONE', 'ST" & _sigla & "', '1', 10)")
        ' Umbrella 907 goes to column 7 and row 2, which is cell (6,1).
        Banco.Sql("INSERT INTO IxnedorDb.MAPPE (COLONNA, RIGA, CODICEOGGETTO) VALUES (7, 2, 1907)")
        Sala.Clic(_w, Banco.Campo(Of Control)(_w, "_pbp_X02"))
        Dim mappa = Banco.Campo(Of ConsoleIxnedor.ControlloConfigurazioneMappa)(_w, "_mappaIxnedor")
        Dim console = Banco.Campo(Of ConsoleIxnedor.ConsoleIxnedor)(_w, "_consoleIxnedor")
        ' The timer is turned off, so the map is not refreshed during the test.
        console.ImpostaTimerAggiornamentoOccupati = False
        ' This click selects 907, whose bill the console then opens.
        Banco.Esegui(mappa, "LabelClick", Banco.Campo(Of Label(,))(mappa, "_matriceLabels")(6, 1), EventArgs.Empty)
        ' 907's bill of 30: a deposit of 10 (notes window), a discount of 5 (keypad), then closed
        Dim saldo As String = Nothing
        ' Each nested handler is set just before its button, because each handler answers only the
        ' next modal window: the notes window for the deposit and the keypad for the discount.
        Sala.Dialogo = Sub(f)
                           Sala.Dialogo = Sub(d)
                                              Banco.Clic(d, "_btnADD_10E")
                                              d.Close()
                                          End Sub
                           Banco.Clic(f, "_bnAcconto")
                           Sala.Dialogo = Sub(k)
                                              Banco.Clic(k, "_btn5")
                                              Banco.Clic(k, "_btnInvio")
                                          End Sub
                           Banco.Clic(f, "_bnSconto")
                           ' The balance is 30 − 10 − 5 = 15, so the text read is "10 15".
                           saldo = Banco.Campo(Of TextBox)(f, "_txtAcconto").Text & " " & Banco.Campo(Of TextBox)(f, "_txtSaldo").Text
                           Banco.Clic(f, "_bnChiudiConto")
                       End Sub
        Sala.Clic(console, Banco.Campo(Of Control)(console, "_bnChiudiConto"))
        Assert.Equal("10 15", saldo)
        Dim r = Sala.Righe("SELECT m.IMPORTO, m.SCO_MAG, i.ACCONTO FROM MOVIMENTI_SPIAGGIA m JOIN IxnedorDb.IMPEGNI i ON i.CODICE = m.IMPEGNO WHERE m.IMPEGNO = @p0", "IMP" & _sigla & "7")
        ' The movement keeps the full 30 with the discount of −5 beside it, and the deposit of 10
        ' is stored on the booking.
        Assert.Equal({"30 -5 10"}, r.Rows.Cast(Of DataRow).Select(Function(x) String.Join(" ", x.ItemArray)))
        Assert.Empty(Banco.Messaggi)
    End Sub

    ''' <summary>
    ''' This test reverses the order, discount first and deposit second, with an agreement that has
    ''' cents.
    ''' </summary>
    <Fact>
    Public Sub ChiudiConto_ScontoPrimaDellAcconto_ConvenzioneAiCentesimi()
        DuePrenotazioni()
        ' 907's customer has an agreement of 2.50 off
        Banco.Sql("INSERT INTO CONVENZIONI (CODICE, DENOMINAZIONE, SCONTO) VALUES (@p0, @p1, 2.5)", "CV" & _sigla, "CENTESIMI " & _sigla)
        ' DuePrenotazioni wrote customer 7 only to IxnedorDb. This row in the main CLIENTI gives
        ' it the agreement.
        Banco.Sql("INSERT INTO CLIENTI (CODICE, DENOMINAZIONE, CODCONVENZIONE) VALUES (@p0, @p1, @p2)", "CL" & _sigla & "7", "Cliente7 " & _sigla, "CV" & _sigla)
        Banco.Sql("DELETE FROM IxnedorDb.MAPPE")
        Banco.Sql("DELETE FROM LISTINI_SPIAGGIA")
        Banco.Sql("DELETE FROM STAGIONI")
        ' The season is built from the booking's own DATAINIZIO with INSERT ... SELECT, and it
        ' ends 30 days later.
        Banco.Sql("INSERT INTO STAGIONI (CODICE, DENOMINAZIONE, DATAINIZIO, DATAFINE) SELECT 'ST" & _sigla & "', 'ESTATE', DATE(DATAINIZIO) + INTERVAL 5658 SECOND, " &
                  "DATAINIZIO + INTERVAL 30 DAY FROM IxnedorDb.IMPEGNI WHERE CODICE = @p0", "IMP" & _sigla & "7")
        Banco.Sql("INSERT INTO LISTINI_SPIAGGIA (TIPO, CODICESTAGIONE, RIFERIMENTO, PREZZO) VALUES ('OMBRELLONE', 'ST" & _sigla & "', '1', 10)")
        ' Umbrella 907 sits at cell (6,1), as in the previous test.
        Banco.Sql("INSERT INTO IxnedorDb.MAPPE (COLONNA, RIGA, CODICEOGGETTO) VALUES (7, 2, 1907)")
        Sala.Clic(_w, Banco.Campo(Of Control)(_w, "_pbp_X02"))
        Dim mappa = Banco.Campo(Of ConsoleIxnedor.ControlloConfigurazioneMappa)(_w, "_mappaIxnedor")
        Dim console = Banco.Campo(Of ConsoleIxnedor.ConsoleIxnedor)(_w, "_consoleIxnedor")
        console.ImpostaTimerAggiornamentoOccupati = False
        Banco.Esegui(mappa, "LabelClick", Banco.Campo(Of Label(,))(mappa, "_matriceLabels")(6, 1), EventArgs.Empty)
        ' 907's bill of 30 less 2.50: a discount of 5 (keypad), then a deposit of 10 (notes window), then closed
        Dim saldo As String = Nothing
        ' The keypad handler is set first, because the discount button comes before the deposit.
        Sala.Dialogo = Sub(f)
                           Sala.Dialogo = Sub(k)
                                              Banco.Clic(k, "_btn5")
                                              Banco.Clic(k, "_btnInvio")
                                          End Sub
                           Banco.Clic(f, "_bnSconto")
                           Sala.Dialogo = Sub(d)
                                              Banco.Clic(d, "_btnADD_10E")
                                              d.Close()
                                          End Sub
                           Banco.Clic(f, "_bnAcconto")
                           saldo = Banco.Campo(Of TextBox)(f, "_txtAcconto").Text & " " & Banco.Campo(Of TextBox)(f, "_txtSaldo").Text
                           Banco.Clic(f, "_bnChiudiConto")
                       End Sub
        Sala.Clic(console, Banco.Campo(Of Control)(console, "_bnChiudiConto"))
        ' 30 − 2.50 − 5 − 10 = 12.50. Formatting 12.5D with ToString follows the current culture,
        ' so the decimal separator matches the form's.
        Assert.Equal("10 " & 12.5D.ToString(), saldo)
        Dim r = Sala.Righe("SELECT IMPORTO, SCO_MAG, CONVENZIONE FROM MOVIMENTI_SPIAGGIA WHERE IMPEGNO = @p0", "IMP" & _sigla & "7")
        ' IMPORTO is 30 − 2.5 = 27.5, and both sides are joined the same way, with −5.0 printed as
        ' −5.
        Assert.Equal({String.Join(" ", 27.5, -5.0, -2.5)}, r.Rows.Cast(Of DataRow).Select(Function(x) String.Join(" ", x.ItemArray)))
        Assert.Empty(Banco.Messaggi)
    End Sub
End Class
