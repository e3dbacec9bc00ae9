Imports System.Drawing
Imports System.Windows.Forms
Imports ElriTor
Imports Xunit
Imports ConsoleIxnedor
Imports Consolle = ConsoleIxnedor.ConsoleIxnedor

''' <summary>
''' The beach jobs through ConsoleIxnedor's controls as Retail's A010_Principale (console, map) and
''' SpiaggiaPrenotazioni (accessory tile) join them, against the SQL Server stand-in.
''' </summary>
Public Class SpiaggiaTests
    Implements IDisposable

    ''' <summary>
    ''' Host forms created by Ospita, disposed when the test ends.
    ''' </summary>
    Private ReadOnly _host As New List(Of Form)

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with a reset harness and
    ''' freshly seeded beach tables.
    ''' </summary>
    Public Sub New()
        Banco.Prepara()
        Banco.Spiaggia()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In _host
            f.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Returns the control with its own type so the test can keep using it, and records the host
    ''' form for Dispose.
    ''' </summary>
    Private Function Ospita(Of T As Control)(ByVal c As T) As T
        _host.Add(Banco.Ospita(c))
        Return c
    End Function

    ''' <summary>
    ''' Builds day/month/year without leading zeros, which is the form the console labels are
    ''' expected to show.
    ''' </summary>
    Private Shared Function Giorno(ByVal d As Date) As String
        Return d.Day & "/" & d.Month & "/" & d.Year
    End Function

    <Fact>
    Public Sub Console_MostraLaPrenotazioneDelGiornoEScorreIGiorni()
        Dim c = Ospita(New Consolle())
        Dim cambi As New List(Of Date)
        ' The handler is attached before the date is set, so the first assignment is counted too.
        AddHandler c.dataCambiata, Sub(d) cambi.Add(d)
        c.DataVisualizzata = Date.Today
        c.aggiornaConsole(1025, 20)
        ' The console looks the object up by code and shows Rossi's booking, with 25 as the object
        ' number.
        Assert.Equal("Rossi Mario", Banco.Campo(Of Label)(c, "_lblCliente").Text)
        Assert.Equal("25", Banco.Campo(Of Label)(c, "_lblNumeroOggetto").Text)
        Assert.Equal(Giorno(Date.Today), Banco.Campo(Of Label)(c, "_lblDataIniziale").Text)
        Assert.Equal(Giorno(Date.Today.AddDays(2)), Banco.Campo(Of Label)(c, "_lblDataFinale").Text)
        Assert.Equal("IMP1", c.GetCodiceImpegnoByOggettoData(1025, Date.Today))

        ' Three steps forward from today land on today plus three. The four changes counted are
        ' the assignment plus the three clicks.
        For i = 1 To 3
            Banco.Campo(Of Button)(c, "_bnAvanti").PerformClick()
        Next
        Assert.Equal(Date.Today.AddDays(3), c.DataVisualizzata)
        Assert.Equal(4, cambi.Count)
        ' On today plus three the console shows no customer, and one step back shows Rossi again.
        Assert.Equal("", Banco.Campo(Of Label)(c, "_lblCliente").Text)
        Banco.Campo(Of Button)(c, "_bnIndietro").PerformClick()
        Assert.Equal("Rossi Mario", Banco.Campo(Of Label)(c, "_lblCliente").Text)
        Dim oggi As Integer = 0
        AddHandler c.tastoOggiPressed, Sub() oggi += 1
        ' The Today button moves the date back to today and raises tastoOggiPressed once.
        Banco.Campo(Of Button)(c, "_bnOggi").PerformClick()
        Assert.Equal(Date.Today, c.DataVisualizzata.Date)
        Assert.Equal(1, oggi)
        ' No message box appeared during the whole run.
        Assert.Empty(Banco.Messaggi)
    End Sub

    <Fact>
    Public Sub Mappa_MostraGliOggettiConIlLoroStatoESegnalaIlClic()
        Dim m = Ospita(New ControlloConfigurazioneMappa())
        m.dataVisualizzata = Date.Today
        ' The map is loaded for today in the mode selected by -255 before the cell states are
        ' read.
        m.modalitaInserimento = -255
        m.caricaMatriceMappa()
        ' Each cell's image is compared by reference with the control's own stored images, so a
        ' match means that exact state image was chosen.
        Dim celle = Banco.Campo(Of Label(,))(m, "_matriceLabels")
        Assert.Same(Banco.Campo(Of Image)(m, "_immagineOmbrelloneOccupato"), celle(0, 0).Image)
        Assert.Same(Banco.Campo(Of Image)(m, "_immagineCabinaPrenotato"), celle(1, 0).Image)
        Assert.Same(Banco.Campo(Of Image)(m, "_immaginePassaggio"), celle(2, 0).Image)
        Assert.Null(celle(3, 0).Image)

        Dim clic As New List(Of Integer())
        AddHandler m.oggettoClickMapMode, Sub(codice, stato) clic.Add({codice, stato})
        ' Calls the private click handler with the cabin's cell as sender, the same way a real
        ' click reaches it.
        Banco.Invoca(m, "LabelClick", celle(1, 0), EventArgs.Empty)
        ' Exactly one click is reported, carrying the code 2003 and state 0.
        Assert.Equal({2003, 0}, clic.Single())
        Assert.Empty(Banco.Messaggi)
    End Sub

    <Fact>
    Public Sub Planning_EOre_CaricanoIlPeriodo()
        Dim c = Ospita(New Consolle())
        c.DataVisualizzata = Date.Today
        ' Loads the same umbrella, so the monthly planning shows Rossi's days.
        c.aggiornaConsole(1025, 10)
        Dim p = Banco.Campo(Of Planning)(c, "_planning")
        Assert.True(p.Visible)
        Dim occupata = Banco.Campo(Of Image)(p, "_immaginePictureOccupata")
        ' Finds the day box by month and day. A day in the current month is in block M01 and one
        ' in the next month is in M02, and the day is zero-padded, e.g. day 7 becomes G07.
        Dim casella = Function(d As Date) Banco.Campo(Of PictureBox)(p, "_pcbM" & If(d.Month = Date.Today.Month, "01", "02") & "G" & d.Day.ToString("00"))
        Assert.Same(occupata, casella(Date.Today).BackgroundImage)
        Assert.Same(occupata, casella(Date.Today.AddDays(1)).BackgroundImage)
        ' Three days on is not drawn with the occupied image.
        Assert.NotSame(occupata, casella(Date.Today.AddDays(3)).BackgroundImage)

        Dim h = Ospita(New planningHours())
        ' IMP9 is not in the seed, so only IMP2's loungers can show as taken. With 1 requested out
        ' of 2, the slots are occupied only because IMP2 holds both.
        h.codiceAccessorio = "ACC1"
        h.codiceImpegno = "IMP9"
        h.quantitaRichiesta = 1
        h.anno = Date.Today.Year
        h.mese = Date.Today.Month
        h.giorno = Date.Today.Day
        Dim stati = CType(Banco.Campo(Of Array)(h, "_matriceStatoLabel"), Array)
        ' Lists the slot indices whose state prints as Occupata.
        Dim occupate = Enumerable.Range(0, stati.Length).Where(Function(i) stati.GetValue(i).ToString() = "Occupata").ToList()
        ' Slot i starts at i half hours; the other booking holds both loungers at 10:00 and 10:30.
        Assert.Equal({20, 21}, occupate)
        Assert.Empty(Banco.Messaggi)
    End Sub

    <Fact>
    Public Sub Accessorio_PlanningCaricaESalvaIlPeriodo()
        Dim a = Ospita(New Accessorio())
        Dim pren As CostantiSpiaggia.PrenotazioneAccessorio_Spiaggia
        pren.CodiceAccessorio = "ACC1"
        pren.Quantita = 1
        pren.GiornoPrenotazione = Date.Today
        a.PrenotazioneAccessorio = pren
        a.CodiceImpegno = "IMP9"
        Dim cambiato As Integer = 0
        AddHandler a.structureChanged, Sub(s) cambiato += 1
        Dim caricata As Integer = -1
        ' Runs inside the modal dialog that _bnData opens. It picks today, reads which day the
        ' half-hour planner loaded, sets 9:00 to 9:30, inserts the period and closes the dialog.
        Banco.Dialogo = Sub(f)
                            Banco.Campo(Of miniPlanning)(f, "_mplanning").Giorno = Date.Today.Day
                            Dim ore = Banco.Campo(Of planningHours)(f, "_plnMezzore")
                            caricata = ore.giorno
                            ore.dalleOra = 9 : ore.dalleMinuti = 0 : ore.alleOra = 9 : ore.alleMinuti = 30
                            Banco.Campo(Of Button)(f, "_bnInserisci").PerformClick()
                            Banco.Campo(Of Button)(f, "_bnChiudi").PerformClick()
                        End Sub
        ' The click blocks in the modal loop until the harness timer has run Dialogo and the
        ' dialog has closed.
        Banco.Campo(Of Button)(a, "_bnData").PerformClick()

        Assert.Equal(Date.Today.Day, caricata)
        ' One structureChanged event and exactly one period are expected after a single insert.
        Assert.Equal(1, cambiato)
        Dim periodo = a.PrenotazioneAccessorio.PeriodiImpegno.Single()
        Assert.Equal(Date.Today.Day, periodo.Giorno)
        Assert.Equal(9, periodo.DalleOre)
        Assert.Equal(30, periodo.AlleMinuti)
        Assert.Empty(Banco.Messaggi)
    End Sub
    <Fact>
    Public Sub Console_IngressiVendutiAPrezzoConCentesimi()
        Banco.Sql("DELETE FROM INGRESSI")
        ' Seeds a season covering today, with an entrance priced at 4.5 full and 3 reduced.
        Banco.Sql("DELETE FROM dbgestionale.LISTINI_SPIAGGIA")
        Banco.Sql("DELETE FROM dbgestionale.STAGIONI")
        Banco.Sql("INSERT INTO dbgestionale.STAGIONI (CODICE, DENOMINAZIONE, DATAINIZIO, DATAFINE) VALUES (@p0, @p1, @p2, @p3)", "ST1", "ESTATE", Date.Today.AddDays(-10), Date.Today.AddDays(30))
        Banco.Sql("INSERT INTO dbgestionale.LISTINI_SPIAGGIA (TIPO, CODICESTAGIONE, PREZZO, PREZZORIDOTTO) VALUES (@p0, @p1, @p2, @p3)", "INGRESSO", "ST1", 4.5, 3)
        Dim stampante = Libreria_Impostazioni._VG_IXNEDOR_Printer
        ' The printer setting is cleared while the console sells entrances and is restored in
        ' Finally, even if a step throws.
        Libreria_Impostazioni._VG_IXNEDOR_Printer = ""
        Try
            Dim c = Ospita(New Consolle())
            ' Two entrance clicks and then a quick close. The expected IMPORTO is 2 × 4.5 = 9,
            ' taken at the full price.
            Banco.Invoca(c, "_bnIngressi_Click", Nothing, EventArgs.Empty)
            Banco.Invoca(c, "_bnIngressi_Click", Nothing, EventArgs.Empty)
            Banco.Invoca(c, "_bnChiudiVeloce_Click", Nothing, EventArgs.Empty)
        Finally
            Libreria_Impostazioni._VG_IXNEDOR_Printer = stampante
        End Try
        ' two entrances at 4,50
        Assert.Equal(9.0, CDbl(Banco.Sql("SELECT IMPORTO FROM INGRESSI").Rows.Cast(Of DataRow).Single()(0)))
        Assert.Empty(Banco.Messaggi)
    End Sub

    <Fact>
    Public Sub Ore_LaSceltaRidottaNonLiberaLeMezzOreOccupate()
        Dim h = Ospita(New planningHours())
        h.codiceAccessorio = "ACC1"
        h.codiceImpegno = "IMP9"
        h.quantitaRichiesta = 1
        h.anno = Date.Today.Year
        h.mese = Date.Today.Month
        h.giorno = Date.Today.Day
        ' 9:00-11:00 spans the other booking's 10:00-11:00; cut back to 9:00-9:30
        h.dalleOra = 9 : h.dalleMinuti = 0 : h.alleOra = 11 : h.alleMinuti = 0
        ' The second assignment narrows the first range down to 9:00 to 9:30.
        h.dalleOra = 9 : h.dalleMinuti = 0 : h.alleOra = 9 : h.alleMinuti = 30
        Dim stati = CType(Banco.Campo(Of Array)(h, "_matriceStatoLabel"), Array)
        ' Slots 20 and 21 (10:00 and 10:30) stay Occupata after the narrowing, because IMP2 still
        ' holds them.
        Assert.Equal("Occupata", stati.GetValue(20).ToString())
        Assert.Equal("Occupata", stati.GetValue(21).ToString())
        Assert.Empty(Banco.Messaggi)
    End Sub
End Class
