' Builds a console panel whose child controls take their position, size, image, tooltip and
' enabled flag from an XML layout file, scaled to the current screen resolution and laid out again
' when that resolution changes. For a selected date and an encoded object number, it queries
' stored procedures and shows the client, period and state of that object's commitment. Most
' button clicks are turned into events for the host, carrying the current object code, its state
' or a commitment code found for the displayed date. Walk-in entries and loungers are counted by
' clicks; the quick-close button then reads prices, records the sale and prints a ticket. The
' fields _dataImpostata, _codiceNumericoOggetto and _statoOggetto, the four counters and the
' shared _conn tie these steps together, and the layout needs _handFileXml and _schermo to exist
' before it runs.
Imports ElriTor
Imports System.Data.SqlClient
Imports System.Drawing.Printing


Public Class ConsoleIxnedor
    Const MSGPREFX As String = "9002"
    ''' <summary>
    ''' Success value for the errCode passed ByRef to RidisegnaForm, which sets it to -1 when any
    ''' layout step throws; the callers compare against this constant to decide whether to show the
    ''' general error.
    ''' </summary>
    Const NESSUN_ERRORE As Integer = 0
    Dim BOTTONEDISABILITATO As String = _DG("90020501")
    ''' <summary>
    ''' Layout source: every position, size, image path, tooltip and enabled flag below is read from
    ''' it by an XPath string built from the control and panel names.
    ''' </summary>
    Private _handFileXml As SostitutoHandlerXml
    ''' <summary>
    ''' One connection object reused by every database method except aggiornaOccupati. Each method
    ''' reassigns ConnectionString and calls Open, which SqlConnection allows only while closed, so
    ''' these calls run one after another and each one passes the connection to CheckConnection in
    ''' its Finally block.
    ''' </summary>
    Private _conn As SqlConnection
    ''' <summary>
    ''' Declared WithEvents so that _schermo_ChangedScreenResolution is attached; its Schermo value
    ''' is the resolution handed to every adattaPerRisoluzione call.
    ''' </summary>
    Friend WithEvents _schermo As Schermo
    ''' <summary>
    ''' Set only by the Boolean constructor, which copies it onto _planning.Visible.
    ''' </summary>
    Private _visiblePlanning As Boolean
    ''' <summary>
    ''' Chooses which image node RidisegnaForm reads for _bnPiu: image2 while True, image while
    ''' False; it starts True.
    ''' </summary>
    Private _pannelliAttivati As Boolean = True
    ''' <summary>
    ''' The displayed date; it starts at Now, time of day included, and is passed to every
    ''' commitment lookup.
    ''' </summary>
    Private _dataImpostata As Date = Now
    ''' <summary>
    ''' Encoded object: values 1001-1999, 2001-2999 and 3001-3999 select the three object kinds, and
    ''' the value Mod 1000 is the object number, so 2045 is number 45 of kind 2. Zero means nothing
    ''' is selected.
    ''' </summary>
    Public _codiceNumericoOggetto As Integer = 0
    ''' <summary>
    ''' String code resolved from the database for _codiceNumericoOggetto; it stays empty when the
    ''' number is out of range, the lookup finds nothing or the lookup fails, and an empty code
    ''' skips every commitment query.
    ''' </summary>
    Private _codiceOggetto As String = ""
    ''' <summary>
    ''' Last value handed to aggiornaLabelStato: -20 after the display is cleared, -10 while a
    ''' commitment is being loaded, then the numeric STATO column if a row is found. The two closing
    ''' buttons test it before raising their events.
    ''' </summary>
    Private _statoOggetto As Integer = 0
    Private _bigliettoRidotto As Boolean = False
    ''' <summary>
    ''' One ToolTip shared by both ConfiguraControllo overloads, so a later call for the same
    ''' control replaces its earlier text.
    ''' </summary>
    Private _tooltip As New ToolTip

    'Dichiarazione delle variabili globali necessarie alla stampa del biglietto.
    Dim _Font_01 As New Font("Arial Narrow", 12)
    ''' <summary>
    ''' The bold font is used for headings and totals, but every row's vertical position is computed
    ''' from _Font_01.Height, so both fonts share one row pitch.
    ''' </summary>
    Dim _Font_02 As New Font("Arial Narrow", 12, FontStyle.Bold)
    ''' <summary>
    ''' X offset for posizione1 in the print handler, which keeps it aligned with the current row.
    ''' </summary>
    Dim _tabulazione As Integer = 175
    Dim _pagineDaStampare As Integer = 1
    ''' <summary>
    ''' Countdown of pages still to print; the quick-close handler resets it to _pagineDaStampare
    ''' before each Print call, and PrintPage subtracts one per page.
    ''' </summary>
    Dim _pagineRimaste As Integer = _pagineDaStampare

    ''' <summary>
    ''' Ticket header text, filled by ritornaDatiIntestazione from the last row it reads and printed
    ''' at the top of each page.
    ''' </summary>
    Dim _nomeBagno As String
    Dim _citta As String
    Dim _provincia As String
    Dim _bagnino As String
    Dim _telefono As String

    ''' <summary>
    ''' Unit prices filled by ritornaPrezzoNumeroBiglietto; they keep their previous values, 0 at
    ''' first, when that procedure returns no rows.
    ''' </summary>
    Dim _przNormale As Decimal = 0
    Dim _przRidotto As Decimal = 0
    Dim _przLettinoNormale As Decimal = 0
    Dim _przLettinoRidotto As Decimal = 0
    ''' <summary>
    ''' Total of the current sale, computed in _bnChiudiVeloce_Click as count times unit price for
    ''' each of the four categories, then stored and printed.
    ''' </summary>
    Dim _prezzoGlobale As Decimal = 0
    Dim _numeroBiglietto As Integer = 0
    ''' <summary>
    ''' Set False at the start of ritornaPrezzoNumeroBiglietto and of inserisciBigliettoSpiaggia and
    ''' True only when the procedure call completes; the quick-close handler stops the sale after
    ''' each call if it is still False.
    ''' </summary>
    Dim _operazioneRiuscita As Boolean = False

    ''' <summary>
    ''' Counters for the sale in progress, raised one at a time by four buttons. While any of them
    ''' is non-zero, the quick-close button records and prints a ticket instead of closing an
    ''' account; afterwards they are reset to zero, and clicking the counter label also resets them.
    ''' </summary>
    Dim _numIngressi As Integer = 0
    Dim _numIngressiRidotti As Integer = 0
    Dim _numLettini As Integer = 0
    Dim _numLettiniRidotti As Integer = 0

    ''' <summary>
    ''' Events for the host; this class only raises them and acts on none of them.
    ''' </summary>
    Public Event dataCambiata(ByVal nuovaData As Date)
    Public Event tastoNPressed()
    Public Event tastoChiudiPressed()
    Public Event tastoBarPressed()
    Public Event tastoOggiPressed()
    Public Event tastoPrenotazioniPressed(ByVal codiceOggetto As Integer, ByVal statoOggetto As Integer)
    Public Event tastoAggiornaPressed()
    Public Event tastoChiudiContoPressed(ByVal codiceImpegno As String)
    Public Event tastoChiudiContoVelocePressed(ByVal codiceImpegno As String)
    Public Event tastoDataPressed()
    Public Event PLANNING_CLICK(ByVal codiceOggetto As Integer, ByVal codiceImpegno As String)
    Public Event statoImpegniChanged()

    ''' <summary>
    ''' Setting the date always reloads the console for the current object, even when the date is
    ''' unchanged, while dataCambiata is raised only when the value actually differs.
    ''' </summary>
    Public Property DataVisualizzata() As Date
        Get
            Return Me._dataImpostata
        End Get
        Set(ByVal value As Date)
            Dim vecchiaData = Me._dataImpostata
            Me._dataImpostata = value
            ' Built from the numeric parts, so single-digit days and months appear without a
            ' leading zero, in day/month/year order.
            Me._lblData.Text = Me._dataImpostata.Day.ToString() & "/" & Me._dataImpostata.Month.ToString() & "/" & Me._dataImpostata.Year.ToString()
            aggiornaConsole(Me._codiceNumericoOggetto)

            ' Date.Compare works on ticks, so two assignments of Now differ by their time of day
            ' and still count as a change.
            If Date.Compare(vecchiaData, Me._dataImpostata) <> 0 Then
                RaiseEvent dataCambiata(Me._dataImpostata)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Pass-through to the planning control; nothing in this class reads the value back.
    ''' </summary>
    Public WriteOnly Property VisualizzaUscenti() As Boolean
        Set(ByVal value As Boolean)
            Me._planning.VisualizzaUscenti = value
        End Set
    End Property

    ''' <summary>
    ''' aggiornaOccupati also switches this timer off while it runs and back on afterwards, so a
    ''' value set here can be overridden by the next refresh.
    ''' </summary>
    Public WriteOnly Property ImpostaTimerAggiornamentoOccupati() As Boolean
        Set(ByVal value As Boolean)
            Me._aggiornaOccupati.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' Layout of a top-level control: x, y, width and height come from child element text under
    ''' //parametri/controlli, are parsed as Double and scaled for the current resolution. A missing
    ''' node or a non-numeric text throws, and the exception is left to RidisegnaForm's Catch. A
    ''' non-empty image name is only valid for a Button, because the control is cast to Button
    ''' before the image is swapped.
    ''' </summary>
    Private Sub ConfiguraControllo(ByVal controllo As Control, ByVal nome As String, ByVal immagine As String)
        Dim tooltip1 As ToolTip = _tooltip

        controllo.Location = New Point(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/x/text()")), _schermo.Schermo), _
                                        adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/y/text()")), _schermo.Schermo))
        controllo.Size = New Size(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/width/text()")), Me._schermo.Schermo), _
                                  adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/height/text()")), _schermo.Schermo))
        If Not immagine.Equals("") Then
            Dim vecchiaImmagine As System.Drawing.Image = CType(controllo, Button).Image
            ' The new image is assigned before the old one is disposed, so the button never holds
            ' a disposed Image; images are loaded from the path built by MakePathForImage for the
            ' current resolution.
            CType(controllo, Button).Image = System.Drawing.Image.FromFile(MakePathForImage(immagine, _schermo.Schermo))
            If vecchiaImmagine IsNot Nothing Then vecchiaImmagine.Dispose()
        End If
        tooltip1.SetToolTip(controllo, _handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/tooltip/text()"))
        ' The @valid lookup is not scoped to //parametri/controlli, so it reads the first
        ' controllo node with this name that GetValue returns. The text goes through the VB String
        ' to Boolean conversion, where text that is neither a number nor True or False throws.
        controllo.Enabled = CType(_handFileXml.GetValue("//controllo[@nome='" & nome & "']/@valid"), Boolean)
    End Sub

    Private Sub ConfiguraControllo(ByVal controllo As Control, ByVal pannello As String, ByVal nome As String, ByVal immagine As String)
        Dim tooltip1 As ToolTip = _tooltip

        controllo.Location = New Point(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='" & pannello & "']" & "/controllo[@nome='" & nome & "']" & "/x/text()")), _schermo.Schermo), _
                                        adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='" & pannello & "']" & "/controllo[@nome='" & nome & "']" & "/y/text()")), _schermo.Schermo))
        controllo.Size = New Size(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='" & pannello & "']" & "/controllo[@nome='" & nome & "']" & "/width/text()")), Me._schermo.Schermo), _
                                  adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='" & pannello & "']" & "/controllo[@nome='" & nome & "']" & "/height/text()")), _schermo.Schermo))
        If Not immagine.Equals("") Then
            Dim vecchiaImmagine As System.Drawing.Image = CType(controllo, Button).Image
            CType(controllo, Button).Image = System.Drawing.Image.FromFile(MakePathForImage(immagine, _schermo.Schermo))
            If vecchiaImmagine IsNot Nothing Then vecchiaImmagine.Dispose()
        End If
        controllo.Enabled = CType(_handFileXml.GetValue("//controllo[@nome='" & nome & "']/@valid"), Boolean)

        If controllo.Enabled = False Then
            tooltip1.SetToolTip(controllo, BOTTONEDISABILITATO)
        Else
            tooltip1.SetToolTip(controllo, _handFileXml.GetValue("//parametri/pannello[@nome='" & pannello & "']" & "/controllo[@nome='" & nome & "']" & "/tooltip/text()"))
        End If
    End Sub

    Private Sub RidisegnaForm(ByRef errCode As Short, ByVal resolution As Values.Risoluzione)
        Try
            _panConsole.Location = New Point(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='_panConsole']/@x")), _schermo.Schermo), _
                                      adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='_panConsole']/@y")), _schermo.Schermo))
            _panConsole.Size = New Size(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='_panConsole']/@width")), _schermo.Schermo), _
                                      adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='_panConsole']/@height")), _schermo.Schermo))

            ConfiguraControllo(_planning, "_planning", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_planning']/image/text()"))

            ' With _pannelliAttivati True, the image2 node is used for _bnPiu, otherwise the image
            ' node.
            If _pannelliAttivati Then
                ConfiguraControllo(_bnPiu, "_panConsole", "_bnPiu", _handFileXml.GetValue("//parametri/pannello[@nome='_panConsole']" & "/controllo[@nome='_bnPiu']" & "/image2/text()"))
            Else
                ConfiguraControllo(_bnPiu, "_panConsole", "_bnPiu", _handFileXml.GetValue("//parametri/pannello[@nome='_panConsole']" & "/controllo[@nome='_bnPiu']" & "/image/text()"))
            End If

            ConfiguraControllo(_bnIndietro, "_panConsole", "_bnIndietro", _handFileXml.GetValue("//parametri/pannello[@nome='_panConsole']" & "/controllo[@nome='_bnIndietro']" & "/image/text()"))
            ConfiguraControllo(_lblData, "_panConsole", "_lblData", _handFileXml.GetValue("//parametri/pannello[@nome='_panConsole']" & "/controllo[@nome='_lblData']" & "/image/text()"))
            ConfiguraControllo(_bnAvanti, "_panConsole", "_bnAvanti", _handFileXml.GetValue("//parametri/pannello[@nome='_panConsole']" & "/controllo[@nome='_bnAvanti']" & "/image/text()"))

            ConfiguraControllo(_lblCliente, "_panConsole", "_lblCliente", _handFileXml.GetValue("//parametri/pannello[@nome='_panConsole']" & "/controllo[@nome='_lblCliente']" & "/image/text()"))
            ConfiguraControllo(_lblNr, "_panConsole", "_lblNr", _handFileXml.GetValue("//parametri/pannello[@nome='_panConsole']" & "/controllo[@nome='_lblNr']" & "/image/text()"))
            ConfiguraControllo(_lblNumeroOggetto, "_panConsole", "_lblNumeroOggetto", _handFileXml.GetValue("//parametri/pannello[@nome='_panConsole']" & "/controllo[@nome='_lblNumeroOggetto']" & "/image/text()"))
            ConfiguraControllo(_lblStatoOggetto, "_panConsole", "_lblStatoOggetto", _handFileXml.GetValue("//parametri/pannello[@nome='_panConsole']" & "/controllo[@nome='_lblStatoOggetto']" & "/image/text()"))
            ConfiguraControllo(_lblDal, "_panConsole", "_lblDal", _handFileXml.GetValue("//parametri/pannello[@nome='_panConsole']" & "/controllo[@nome='_lblDal']" & "/image/text()"))
            ConfiguraControllo(_lblDataIniziale, "_panConsole", "_lblDataIniziale", _handFileXml.GetValue("//parametri/pannello[@nome='_panConsole']" & "/controllo[@nome='_lblDataIniziale']" & "/image/text()"))
            ConfiguraControllo(_lblAl, "_panConsole", "_lblAl", _handFileXml.GetValue("//parametri/pannello[@nome='_panConsole']" & "/controllo[@nome='_lblAl']" & "/image/text()"))
            ConfiguraControllo(_lblDataFinale, "_panConsole", "_lblDataFinale", _handFileXml.GetValue("//parametri/pannello[@nome='_panConsole']" & "/controllo[@nome='_lblDataFinale']" & "/image/text()"))

            ConfiguraControllo(_lstBoxOggetti, "_panConsole", "_lstBoxOggetti", _handFileXml.GetValue("//parametri/pannello[@nome='_panConsole']" & "/controllo[@nome='_lstBoxOggetti']" & "/image/text()"))

            ConfiguraControllo(_bnChiudi, "_panConsole", "_bnChiudi", _handFileXml.GetValue("//parametri/pannello[@nome='_panConsole']" & "/controllo[@nome='_bnChiudi']" & "/image/text()"))

            ConfiguraControllo(_bnAggiorna, "_panConsole", "_bnAggiorna", _handFileXml.GetValue("//parametri/pannello[@nome='_panConsole']" & "/controllo[@nome='_bnAggiorna']" & "/image/text()"))
            ConfiguraControllo(_bnOggi, "_panConsole", "_bnOggi", _handFileXml.GetValue("//parametri/pannello[@nome='_panConsole']" & "/controllo[@nome='_bnOggi']" & "/image/text()"))
            ConfiguraControllo(_bnIngressi, "_panConsole", "_bnIngressi", _handFileXml.GetValue("//parametri/pannello[@nome='_panConsole']" & "/controllo[@nome='_bnIngressi']" & "/image/text()"))
            ConfiguraControllo(_bnRidotto, "_panConsole", "_bnRidotto", _handFileXml.GetValue("//parametri/pannello[@nome='_panConsole']" & "/controllo[@nome='_bnRidotto']" & "/image/text()"))
            ConfiguraControllo(_bnPrenotazioni, "_panConsole", "_bnPrenotazioni", _handFileXml.GetValue("//parametri/pannello[@nome='_panConsole']" & "/controllo[@nome='_bnPrenotazioni']" & "/image/text()"))
            ConfiguraControllo(_bnN, "_panConsole", "_bnN", _handFileXml.GetValue("//parametri/pannello[@nome='_panConsole']" & "/controllo[@nome='_bnN']" & "/image/text()"))
            ConfiguraControllo(_bnChiudiVeloce, "_panConsole", "_bnChiudiVeloce", _handFileXml.GetValue("//parametri/pannello[@nome='_panConsole']" & "/controllo[@nome='_bnChiudiVeloce']" & "/image/text()"))
            ConfiguraControllo(_bnChiudiConto, "_panConsole", "_bnChiudiConto", _handFileXml.GetValue("//parametri/pannello[@nome='_panConsole']" & "/controllo[@nome='_bnChiudiConto']" & "/image/text()"))

            ConfiguraControllo(_bnLettinoInt, "_panConsole", "_bnLettinoInt", _handFileXml.GetValue("//parametri/pannello[@nome='_panConsole']" & "/controllo[@nome='_bnLettinoInt']" & "/image/text()"))
            ConfiguraControllo(_bnLettinoMez, "_panConsole", "_bnLettinoMez", _handFileXml.GetValue("//parametri/pannello[@nome='_panConsole']" & "/controllo[@nome='_bnLettinoMez']" & "/image/text()"))
            ConfiguraControllo(_lblVisoreIngressi, "_panConsole", "_lblVisoreIngressi", _handFileXml.GetValue("//parametri/pannello[@nome='_panConsole']" & "/controllo[@nome='_lblVisoreIngressi']" & "/image/text()"))

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' The new resolution is stored in _schermo first, because RidisegnaForm and ConfiguraControllo
    ''' read _schermo.Schermo, not the resolution parameter; a non-zero errCode becomes the general
    ''' error message.
    ''' </summary>
    Private Sub _schermo_ChangedScreenResolution(ByVal sender As Object, ByVal args As ElriTor.ChangedScreenResolutionEventArgs) Handles _schermo.ChangedScreenResolution
        Dim _errCode As Short

        Try
            _errCode = NESSUN_ERRORE
            _schermo.Schermo = args.NewResolution
            RidisegnaForm(_errCode, _schermo.Schermo)
            Select Case _errCode
                Case NESSUN_ERRORE
                Case Else
                    MSG_ERR(ERROR_GENERAL, True)
            End Select

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Each tick only asks _schermo to read the screen resolution again; the layout is redone only
    ''' in the ChangedScreenResolution handler.
    ''' </summary>
    Private Sub orologio_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _orologio.Tick
        _schermo.getRisoluzioneSchermo()
    End Sub

    ''' <summary>
    ''' The designer code runs first; _schermo and _handFileXml are then created only if still
    ''' missing, because hidePlanning, reachable through _planning.VisibleChanged, creates them on
    ''' its own. The resolution is read before RidisegnaForm, and the date label is filled by hand
    ''' because the DataVisualizzata setter has not run yet.
    ''' </summary>
    Public Sub New()
        Dim _errCode As Short

        Try
            InitializeComponent()
            If IsNothing(_schermo) Then
                _schermo = New Schermo
            End If
            If IsNothing(_handFileXml) Then
                ' The relative path is resolved from the process's current directory, so the
                ' layout file must be two levels above it, under Configs.
                _handFileXml = New SostitutoHandlerXml("..\..\Configs\ConsoleIxnedor.xml")
            End If

            _errCode = NESSUN_ERRORE
            _schermo.getRisoluzioneSchermo()
            RidisegnaForm(_errCode, _schermo.Schermo)
            Select Case _errCode
                Case NESSUN_ERRORE
                Case Else
                    MSG_ERR(ERROR_GENERAL, True)
            End Select
            CaricaTesti()

            Me._lblData.Text = Me._dataImpostata.Day.ToString() & "/" & Me._dataImpostata.Month.ToString() & "/" & Me._dataImpostata.Year.ToString()

            ' Starts with empty labels, an empty list and state -20, so nothing is selected until
            ' aggiornaConsole is called.
            azzeraDisplay()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Window title and fixed label captions come from _DG message codes; an exception is reported
    ''' and leaves the remaining captions unchanged.
    ''' </summary>
    Private Sub CaricaTesti()

        Try
            With Me
                .Text = _DG("90020001")
                ._lblNr.Text = _DG("90020002")
                ._lblDal.Text = _DG("90020003")
                ._lblAl.Text = _DG("90020004")
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the full parameterless constructor first, then sets planning visibility; a change in
    ''' visibility fires VisibleChanged, and hidePlanning then resizes the console to match.
    ''' </summary>
    Public Sub New(ByVal visibilitaPlanning As Boolean)
        Me.New()

        Try
            Me._visiblePlanning = visibilitaPlanning
            Me._planning.Visible = Me._visiblePlanning
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles through the planning's Visibile member, not Visible; before showing it, the
    ''' planning's first month is set to the month of the displayed date.
    ''' </summary>
    Private Sub _bnPiu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnPiu.Click
        If Me._planning.Visibile = True Then
            Me._planning.Visibile = False
        Else
            Me._planning.PrimoMese = Me._dataImpostata.Month
            Me._planning.Visibile = True
        End If
    End Sub

    Private Sub _planning_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _planning.VisibleChanged
        hidePlanning(Not (Me._planning.Visible))
    End Sub

    ''' <summary>
    ''' Height is either the panel height alone or the planning's scaled y plus its scaled height,
    ''' so the console ends at the planning's bottom edge. Before scaling, a planning at y 200 with
    ''' height 300 gives 500. The null checks let this run before the constructor has created
    ''' _handFileXml and _schermo.
    ''' </summary>
    Private Sub hidePlanning(ByVal hide As Boolean)

        Try
            If IsNothing(_handFileXml) Then
                _handFileXml = New SostitutoHandlerXml("..\..\Configs\ConsoleIxnedor.xml")
            End If
            If IsNothing(_schermo) Then
                _schermo = New Schermo
            End If

            If hide Then
                Me.Height = adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='_panConsole']/@height")), _schermo.Schermo)
            Else
                Me.Height = adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_planning']/y/text()")), _schermo.Schermo) + adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_planning']/height/text()")), _schermo.Schermo)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub _panConsole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _panConsole.Click

    End Sub

    ''' <summary>
    ''' commandPanel 10 shows the planning and 20 hides it; any other value leaves it as it is. The
    ''' object number is stored before the display is cleared, and the planning's object code and
    ''' _statoOggetto are reset, so a failed lookup leaves an empty console.
    ''' </summary>
    Public Sub aggiornaConsole(ByVal codiceNumericoOggetto As Integer, Optional ByVal commandPanel As Integer = 0)
        Dim numeroOggetto As Integer = 0

        If commandPanel = 10 And Me._planning.Visible = False Then
            Me._planning.Visible = True
        End If

        If commandPanel = 20 And Me._planning.Visible = True Then
            Me._planning.Visible = False
        End If

        Me._codiceNumericoOggetto = codiceNumericoOggetto
        azzeraDisplay()
        Me._planning.CodiceOggetto = 0
        Me._statoOggetto = 0

        'Il codiceNumericoOggetto contiene al suo interno due informazioni, il tipo dell'oggetto gestito che viene determinato prelevando le prime due cifre del codice stesso,
        'e il numero che viene determinato prelevando le ultime tre cifre
        Me._planning.PrimoMese = Me._dataImpostata.Month
        ' Object number is the last three digits: 1007 gives 7. For 1000, 2000 or 3000 the result
        ' is 0 and the number label stays empty.
        numeroOggetto = codiceNumericoOggetto Mod 1000
        If numeroOggetto > 0 Then
            Me._lblNumeroOggetto.Text = numeroOggetto.ToString()
        End If
        ' The string code is resolved first; an empty result, which is what any value outside the
        ' three ranges gives, skips the detail query below.
        Me._codiceOggetto = getCodiceOggettoByCodiceNumerico(codiceNumericoOggetto)

        ' Only 1, 2 or 3 select a query; type 0 falls through with nothing loaded.
        Select Case getTipoOggettoByCodiceNumerico(codiceNumericoOggetto)
            Case 1
                If Me._codiceOggetto <> "" Then
                    ' Shows the loading state; if the query returns no row, or STATO is not
                    ' numeric, the state stays -10 and _bnChiudiConto_Click ignores it.
                    aggiornaLabelStato(-10)
                    getDatiImpegnoOmbrelloneByCode(Me._codiceOggetto, Me._dataImpostata, numeroOggetto)
                End If
            Case 2
                If Me._codiceOggetto <> "" Then
                    aggiornaLabelStato(-10)
                    getDatiImpegnoCabinaByCode(Me._codiceOggetto, Me._dataImpostata, numeroOggetto)
                End If
            Case 3
                If Me._codiceOggetto <> "" Then
                    aggiornaLabelStato(-10)
                    getDatiImpegnoSitoByCode(Me._codiceOggetto, Me._dataImpostata, numeroOggetto)
                End If

        End Select

        ' The planning receives the object only when the code was resolved, otherwise it keeps the
        ' 0 set above.
        If Me._codiceOggetto <> "" Then
            Me._planning.CodiceOggetto = codiceNumericoOggetto
        End If

    End Sub


    ''' <summary>
    ''' Maps -10, 0, 1 and 2 to message texts and any other value, such as -20 from azzeraDisplay,
    ''' to an empty label. The value is stored in _statoOggetto in every case, since the closing
    ''' buttons test it later.
    ''' </summary>
    Private Sub aggiornaLabelStato(ByVal statoOggetto As Integer)

        With Me
            Select Case statoOggetto
                Case -10
                    ._lblStatoOggetto.Text = _DG("90020502")
                Case 0
                    ._lblStatoOggetto.Text = _DG("90020503")
                Case 1
                    ._lblStatoOggetto.Text = _DG("90020504")
                Case 2
                    ._lblStatoOggetto.Text = _DG("90020505")

                Case Else
                    ._lblStatoOggetto.Text = ""
            End Select
            Me._statoOggetto = statoOggetto
        End With

    End Sub

    ''' <summary>
    ''' Clears the commitment labels and the list and sets state -20; aggiornaConsole calls it
    ''' before each lookup so that data from the previous object never remains on screen.
    ''' </summary>
    Private Sub azzeraDisplay()

        With Me
            ._lblDataIniziale.Text = ""
            ._lblDataFinale.Text = ""
            ._lblCliente.Text = ""
            ._lblNumeroOggetto.Text = ""
            aggiornaLabelStato(-20)
        End With
        _lstBoxOggetti.Items.Clear()
    End Sub

    ''' <summary>
    ''' Shows the umbrella commitment active on the given date. The date arrives as a String,
    ''' converted from the Date the caller passes, and is sent to the procedure as a DateTime
    ''' parameter. Each row overwrites the labels, so the last row wins, and each row adds one list
    ''' entry with the same object number. Exceptions are reported, and whatever was shown before
    ''' the failure stays on screen.
    ''' </summary>
    Private Sub getDatiImpegnoOmbrelloneByCode(ByVal codiceOmbrellone As String, ByVal dataImpostata As String, ByVal numeroOggetto As Integer)
        Dim cmd As SqlCommand = Nothing

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.ResVenIxnedor)
            _conn.Open()

            Dim rd As SqlDataReader
            Dim dataFinale As Date
            Dim dataIniziale As Date

            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_GET_IMPEGNO_OMBRELLONE_IN_DATA"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@code", ParameterDirection.Input, codiceOmbrellone, SqlDbType.NChar, 16)
                AddParameter(cmd, "@data", ParameterDirection.Input, dataImpostata, SqlDbType.DateTime, 0)
                rd = .ExecuteReader
                While rd.Read
                    With Me
                        dataIniziale = CDate(rd("DATAINIZIO"))
                        ' DATAFINE is shown one day earlier, as the last day covered: a stored end
                        ' on the 11th displays as the 10th.
                        dataFinale = CDate(rd("DATAFINE")).AddDays(-1)
                        ._lblDataIniziale.Text = dataIniziale.Day.ToString() & "/" & dataIniziale.Month.ToString() & "/" & dataIniziale.Year.ToString()
                        ._lblDataFinale.Text = dataFinale.Day.ToString() & "/" & dataFinale.Month.ToString() & "/" & dataFinale.Year.ToString()

                        ._lblCliente.Text = rd("RAGSOC").ToString
                        ._lblNumeroOggetto.Text = rd("NUMERO").ToString
                        ' STATO is applied only when its text is numeric; a NULL or non-numeric
                        ' value leaves the -10 loading state.
                        If IsNumeric(rd("STATO").ToString) Then
                            aggiornaLabelStato(CInt(rd("STATO").ToString))
                        End If

                    End With
                    _lstBoxOggetti.Items.Add(_DG("90020506") & numeroOggetto.ToString())
                End While
                rd.Close()
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            ' Runs on success and on failure alike, so the shared connection is handed back even
            ' after an exception.
            CheckConnection(_conn)
        End Try

    End Sub


    ''' <summary>
    ''' Same steps as the umbrella lookup, with the cabin procedure and a different _DG prefix for
    ''' the list entry.
    ''' </summary>
    Private Sub getDatiImpegnoCabinaByCode(ByVal codiceCabina As String, ByVal dataImpostata As String, ByVal numeroOggetto As Integer)
        Dim cmd As SqlCommand = Nothing

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.ResVenIxnedor)
            _conn.Open()

            Dim rd As SqlDataReader
            Dim dataFinale As Date
            Dim dataIniziale As Date

            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_GET_IMPEGNO_CABINA_IN_DATA"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@code", ParameterDirection.Input, codiceCabina, SqlDbType.NChar, 16)
                AddParameter(cmd, "@data", ParameterDirection.Input, dataImpostata, SqlDbType.DateTime, 0)
                rd = .ExecuteReader
                While rd.Read
                    With Me
                        dataIniziale = CDate(rd("DATAINIZIO"))
                        dataFinale = CDate(rd("DATAFINE")).AddDays(-1)
                        ._lblDataIniziale.Text = dataIniziale.Day.ToString() & "/" & dataIniziale.Month.ToString() & "/" & dataIniziale.Year.ToString()
                        ._lblDataFinale.Text = dataFinale.Day.ToString() & "/" & dataFinale.Month.ToString() & "/" & dataFinale.Year.ToString()

                        ._lblCliente.Text = rd("RAGSOC").ToString
                        ._lblNumeroOggetto.Text = rd("NUMERO").ToString
                        If IsNumeric(rd("STATO").ToString) Then
                            aggiornaLabelStato(CInt(rd("STATO").ToString))
                        End If
                    End With
                    _lstBoxOggetti.Items.Add(_DG("90020507") & numeroOggetto.ToString())
                End While
                rd.Close()
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try

    End Sub

    ''' <summary>
    ''' Same steps as the umbrella lookup, with the site procedure and its own _DG prefix for the
    ''' list entry.
    ''' </summary>
    Private Sub getDatiImpegnoSitoByCode(ByVal codiceSito As String, ByVal dataImpostata As String, ByVal numeroOggetto As Integer)
        Dim cmd As SqlCommand = Nothing

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.ResVenIxnedor)
            _conn.Open()

            Dim rd As SqlDataReader
            Dim dataFinale As Date
            Dim dataIniziale As Date

            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_GET_IMPEGNO_SITO_IN_DATA"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@code", ParameterDirection.Input, codiceSito, SqlDbType.NChar, 16)
                AddParameter(cmd, "@data", ParameterDirection.Input, dataImpostata, SqlDbType.DateTime, 0)
                rd = .ExecuteReader
                While rd.Read
                    With Me
                        dataIniziale = CDate(rd("DATAINIZIO"))
                        dataFinale = CDate(rd("DATAFINE")).AddDays(-1)
                        ._lblDataIniziale.Text = dataIniziale.Day.ToString() & "/" & dataIniziale.Month.ToString() & "/" & dataIniziale.Year.ToString()
                        ._lblDataFinale.Text = dataFinale.Day.ToString() & "/" & dataFinale.Month.ToString() & "/" & dataFinale.Year.ToString()

                        ._lblCliente.Text = rd("RAGSOC").ToString
                        ._lblNumeroOggetto.Text = rd("NUMERO").ToString
                        If IsNumeric(rd("STATO").ToString) Then
                            aggiornaLabelStato(CInt(rd("STATO").ToString))
                        End If
                    End With
                    _lstBoxOggetti.Items.Add(_DG("90020508") & numeroOggetto.ToString())
                End While
                rd.Close()
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try

    End Sub

    ''' <summary>
    ''' Reuses the detail procedure but keeps only CODIMPEGNO, taken from the last row read. It
    ''' returns an empty string when there is no row or when the call fails, after showing the
    ''' error.
    ''' </summary>
    Public Function getCodiceImpegnoOmbrelloneByCode(ByVal codiceOmbrellone As String, ByVal dataImpostata As String) As String
        Dim cmd As SqlCommand
        Dim codiceImpegno As String = ""

        cmd = Nothing
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.ResVenIxnedor)
            _conn.Open()

            Dim rd As SqlDataReader

            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_GET_IMPEGNO_OMBRELLONE_IN_DATA"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@code", ParameterDirection.Input, codiceOmbrellone, SqlDbType.NChar, 16)
                AddParameter(cmd, "@data", ParameterDirection.Input, dataImpostata, SqlDbType.DateTime, 0)
                rd = .ExecuteReader
                While rd.Read
                    codiceImpegno = rd("CODIMPEGNO").ToString
                End While
                rd.Close()
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
        Return codiceImpegno
    End Function

    ''' <summary>
    ''' Cabin version of the commitment-code lookup, with the same rule that the last row wins and
    ''' an empty string means no commitment.
    ''' </summary>
    Public Function getCodiceImpegnoCabinaByCode(ByVal codiceCabina As String, ByVal dataImpostata As String) As String
        Dim cmd As SqlCommand
        Dim codiceImpegno As String = ""

        cmd = Nothing
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.ResVenIxnedor)
            _conn.Open()

            Dim rd As SqlDataReader

            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_GET_IMPEGNO_CABINA_IN_DATA"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@code", ParameterDirection.Input, codiceCabina, SqlDbType.NChar, 16)
                AddParameter(cmd, "@data", ParameterDirection.Input, dataImpostata, SqlDbType.DateTime, 0)
                rd = .ExecuteReader
                While rd.Read
                    codiceImpegno = rd("CODIMPEGNO").ToString
                End While
                rd.Close()
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
        Return codiceImpegno
    End Function

    ''' <summary>
    ''' Site version of the commitment-code lookup, with the same rule that the last row wins and an
    ''' empty string means no commitment.
    ''' </summary>
    Public Function getCodiceImpegnoSitoByCode(ByVal codiceSito As String, ByVal dataImpostata As String) As String
        Dim cmd As SqlCommand
        Dim codiceImpegno As String = ""

        cmd = Nothing
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.ResVenIxnedor)
            _conn.Open()

            Dim rd As SqlDataReader

            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_GET_IMPEGNO_SITO_IN_DATA"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@code", ParameterDirection.Input, codiceSito, SqlDbType.NChar, 16)
                AddParameter(cmd, "@data", ParameterDirection.Input, dataImpostata, SqlDbType.DateTime, 0)
                rd = .ExecuteReader
                While rd.Read
                    codiceImpegno = rd("CODIMPEGNO").ToString
                End While
                rd.Close()
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
        Return codiceImpegno
    End Function


    ''' <summary>
    ''' Kind from the encoded number: 1500 gives 1 and 2999 gives 2, while 1000, 2000, 3000, 0 and
    ''' anything above 3999 give 0.
    ''' </summary>
    Private Function getTipoOggettoByCodiceNumerico(ByVal codiceNumerico As Integer) As Integer
        Dim tipoOggetto As Integer = 0

        Select Case codiceNumerico
            Case 1001 To 1999
                tipoOggetto = 1
            Case 2001 To 2999
                tipoOggetto = 2
            Case 3001 To 3999
                tipoOggetto = 3
        End Select

        Return tipoOggetto
    End Function

    ''' <summary>
    ''' Dispatches on the same ranges as getTipoOggettoByCodiceNumerico and passes only the last
    ''' three digits to the numbered lookup; out-of-range input returns an empty string without
    ''' touching the database.
    ''' </summary>
    Public Function getCodiceOggettoByCodiceNumerico(ByVal codiceNumerico As Integer) As String
        Dim codiceOggetto As String = ""

        Select Case codiceNumerico
            Case 1001 To 1999
                codiceOggetto = getCodiceOmbrelloneByNumero(codiceNumerico Mod 1000)
            Case 2001 To 2999
                codiceOggetto = getCodiceCabinaByNumero(codiceNumerico Mod 1000)
            Case 3001 To 3999
                codiceOggetto = getCodiceSitoByNumero(codiceNumerico Mod 1000)
        End Select

        Return codiceOggetto
    End Function

    ''' <summary>
    ''' Reads the code through an nchar(16) output parameter; a NULL output becomes an empty string,
    ''' and a non-NULL value is returned at its fixed length with no trimming.
    ''' </summary>
    Private Function getCodiceOmbrelloneByNumero(ByVal numero As Integer) As String
        Dim cmd As SqlCommand = Nothing
        Dim prm As New System.Data.SqlClient.SqlParameter
        Dim codice As String = ""

        Try
            If IsNothing(Me._conn) Then
                Me._conn = New SqlClient.SqlConnection
            End If
            Me._conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.ResVenIxnedor)
            Me._conn.Open()

            cmd = Me._conn.CreateCommand
            With cmd
                .CommandText = "SP_GET_CODOMBRELLONE_BYNUMERO"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@numero", ParameterDirection.Input, numero, SqlDbType.Int, 0)
                prm = AddParameter(cmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                .ExecuteNonQuery()
                If IsDBNull(prm.Value) Then
                    codice = ""
                Else
                    codice = CType(prm.Value, String)
                End If

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(Me._conn)
        End Try

        Return codice
    End Function

    ''' <summary>
    ''' Cabin version of the number-to-code lookup: a NULL output becomes an empty string, and a
    ''' failure is reported and also returns an empty string.
    ''' </summary>
    Private Function getCodiceCabinaByNumero(ByVal numero As Integer) As String
        Dim cmd As SqlCommand = Nothing
        Dim prm As New System.Data.SqlClient.SqlParameter
        Dim codice As String = ""

        Try
            If IsNothing(Me._conn) Then
                Me._conn = New SqlClient.SqlConnection
            End If
            Me._conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.ResVenIxnedor)
            Me._conn.Open()

            cmd = Me._conn.CreateCommand
            With cmd
                .CommandText = "SP_GET_CODCABINA_BYNUMERO"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@numero", ParameterDirection.Input, numero, SqlDbType.Int, 0)
                prm = AddParameter(cmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                .ExecuteNonQuery()
                If IsDBNull(prm.Value) Then
                    codice = ""
                Else
                    codice = CType(prm.Value, String)
                End If

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(Me._conn)
        End Try

        Return codice
    End Function

    ''' <summary>
    ''' Site version of the number-to-code lookup, with the same NULL and failure results.
    ''' </summary>
    Private Function getCodiceSitoByNumero(ByVal numero As Integer) As String
        Dim cmd As SqlCommand = Nothing
        Dim prm As New System.Data.SqlClient.SqlParameter
        Dim codice As String = ""

        Try
            If IsNothing(Me._conn) Then
                Me._conn = New SqlClient.SqlConnection
            End If
            Me._conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.ResVenIxnedor)
            Me._conn.Open()

            cmd = Me._conn.CreateCommand
            With cmd
                .CommandText = "SP_GET_CODSITO_BYNUMERO"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@numero", ParameterDirection.Input, numero, SqlDbType.Int, 0)
                prm = AddParameter(cmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                .ExecuteNonQuery()

                If IsDBNull(prm.Value) Then
                    codice = ""
                Else
                    codice = CType(prm.Value, String)
                End If

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(Me._conn)
        End Try

        Return codice
    End Function

    Private Sub _bnAvanti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAvanti.Click
        ' DateAdd keeps the time of day; the setter reloads the console and raises dataCambiata.
        Me.DataVisualizzata = DateAdd(DateInterval.Day, 1, Me.DataVisualizzata)


    End Sub
    Private Sub _bnIndietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnIndietro.Click

        Me.DataVisualizzata = DateAdd(DateInterval.Day, -1, Me.DataVisualizzata)

    End Sub

    Private Sub _bnN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnN.Click
        RaiseEvent tastoNPressed()
    End Sub

    Private Sub _bnPrenotazioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnPrenotazioni.Click
        ' Passes the encoded object and its current state, so the host sees -20 or -10 when
        ' nothing is selected or loaded.
        RaiseEvent tastoPrenotazioniPressed(Me._codiceNumericoOggetto, Me._statoOggetto)
    End Sub

    Private Sub _bnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnChiudi.Click
        RaiseEvent tastoChiudiPressed()
    End Sub

    Private Sub _bnBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RaiseEvent tastoBarPressed()
    End Sub

    Private Sub _bnOggi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnOggi.Click
        ' Assigning Now always counts as a date change, because the time part differs from the
        ' stored value; tastoOggiPressed follows after the reload.
        Me.DataVisualizzata = Now
        RaiseEvent tastoOggiPressed()
    End Sub

    Private Sub _bnAggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAggiorna.Click
        RaiseEvent tastoAggiornaPressed()
    End Sub

    ''' <summary>
    ''' Acts only for states 0, 1 and 2, so clicks in state -20 or -10 do nothing. The commitment is
    ''' looked up again for the displayed date, and the event is raised even when the lookup returns
    ''' an empty string.
    ''' </summary>
    Private Sub _bnChiudiConto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnChiudiConto.Click
        Dim codiceImpegno As String = ""

        'In base allo stato dell'oggetto faccio le valutazioni necessarie
        If Me._statoOggetto = 1 Or Me._statoOggetto = 2 Or Me._statoOggetto = 0 Then
            Select Case Me._codiceNumericoOggetto
                Case 1001 To 1999
                    codiceImpegno = Me.getCodiceImpegnoOmbrelloneByCode(Me._codiceOggetto, Me.DataVisualizzata)
                Case 2001 To 2999
                    codiceImpegno = Me.getCodiceImpegnoCabinaByCode(Me._codiceOggetto, Me.DataVisualizzata)
                Case 3001 To 3999
                    codiceImpegno = Me.getCodiceImpegnoSitoByCode(Me._codiceOggetto, Me.DataVisualizzata)
            End Select

            RaiseEvent tastoChiudiContoPressed(codiceImpegno)

        End If

    End Sub

    ''' <summary>
    ''' Looks up a commitment for any object and date without changing the displayed object or date.
    ''' It takes two database calls, code then commitment, and returns an empty string for numbers
    ''' outside the three ranges.
    ''' </summary>
    Public Function GetCodiceImpegnoByOggettoData(ByVal codiceNumericoOggetto As Integer, ByVal dataConsiderata As Date) As String

        Dim codiceImpegno As String = ""

        Try
            Select Case codiceNumericoOggetto
                Case 1001 To 1999
                    codiceImpegno = getCodiceImpegnoOmbrelloneByCode(getCodiceOggettoByCodiceNumerico(codiceNumericoOggetto), dataConsiderata)
                Case 2001 To 2999
                    codiceImpegno = getCodiceImpegnoCabinaByCode(getCodiceOggettoByCodiceNumerico(codiceNumericoOggetto), dataConsiderata)
                Case 3001 To 3999
                    codiceImpegno = getCodiceImpegnoSitoByCode(getCodiceOggettoByCodiceNumerico(codiceNumericoOggetto), dataConsiderata)
            End Select
        Catch ex As Exception
            Throw ex
        End Try

        Return codiceImpegno
    End Function

    ''' <summary>
    ''' One button with two roles. With every counter at zero, it closes the account of an object in
    ''' state 1 or 2, but not in state 0 as the full close allows. Otherwise it records the counted
    ''' entries: it loads the header and prices, computes the total, inserts it, prints the ticket
    ''' and clears the counters.
    ''' </summary>
    Private Sub _bnChiudiVeloce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnChiudiVeloce.Click
        Dim codiceImpegno As String = ""

        If Me._numIngressi = 0 And Me._numIngressiRidotti = 0 And Me._numLettini = 0 And Me._numLettiniRidotti = 0 Then
            If Me._statoOggetto = 1 Or Me._statoOggetto = 2 Then
                Select Case Me._codiceNumericoOggetto
                    Case 1001 To 1999
                        codiceImpegno = Me.getCodiceImpegnoOmbrelloneByCode(Me._codiceOggetto, Me.DataVisualizzata)
                    Case 2001 To 2999
                        codiceImpegno = Me.getCodiceImpegnoCabinaByCode(Me._codiceOggetto, Me.DataVisualizzata)
                    Case 3001 To 3999
                        codiceImpegno = Me.getCodiceImpegnoSitoByCode(Me._codiceOggetto, Me.DataVisualizzata)
                End Select
                RaiseEvent tastoChiudiContoVelocePressed(codiceImpegno)
            End If
        Else
            ' PrintPage counts this field down, so it must be reset before each Print or the next
            ' ticket would end early.
            Me._pagineRimaste = Me._pagineDaStampare
            ' ritornaDatiIntestazione does not touch _operazioneRiuscita, so only the price read
            ' and the insert can stop the sale; a failed header read still prints, with the
            ' earlier header values.
            ritornaDatiIntestazione()
            ritornaPrezzoNumeroBiglietto()
            If Not Me._operazioneRiuscita Then Exit Sub

            ' Example: 2 entries at 5.00, 1 reduced entry at 3.00 and 1 lounger at 4.50 give 10.00
            ' + 3.00 + 4.50 = 17.50, with Decimal arithmetic throughout.
            Me._prezzoGlobale = _
                        (Me._numIngressi * Me._przNormale) + _
                        (Me._numIngressiRidotti * Me._przRidotto) + _
                        (Me._numLettini * Me._przLettinoNormale) + _
                        (Me._numLettiniRidotti * Me._przLettinoRidotto)

            inserisciBigliettoSpiaggia(Me._prezzoGlobale)
            If Not Me._operazioneRiuscita Then Exit Sub

            ' An empty printer name skips printing without any message; a configured name that is
            ' not installed shows a message instead. In both cases the sale has already been
            ' inserted.
            If _VG_IXNEDOR_Printer <> "" Then
                If VERIFICA_STAMPANTE_DI_SISTEMA_PRESENTE(_VG_IXNEDOR_Printer) = True Then
                    Me._documentoDaStampare.PrinterSettings.PrinterName = _VG_IXNEDOR_Printer
                    Me._documentoDaStampare.Print()
                Else

                    MSG_INFO("Stampante " & _VG_IXNEDOR_Printer & " non presente", True)

                End If
            End If

            ' Counters are cleared only after Print returns, because PrintDocument.Print raises
            ' PrintPage synchronously and the page handler reads them; if the sale stops at an
            ' earlier step they are kept, so the operator can try again.
            Me._numIngressi = 0
            Me._numIngressiRidotti = 0
            Me._numLettini = 0
            Me._numLettiniRidotti = 0

            gestioneVisoreIngressi()
        End If
    End Sub

    Private Sub _lblData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblData.Click
        RaiseEvent tastoDataPressed()
    End Sub

    Private Sub _aggiornaOccupati_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _aggiornaOccupati.Tick

        Dim ret As Integer

        ret = aggiornaOccupati()
        If ret > 0 Then
            RaiseEvent statoImpegniChanged()
        End If

    End Sub

    Public Function aggiornaOccupati() As Integer
        Dim cmd As SqlCommand
        Dim cnn As SqlConnection
        Dim prm As SqlParameter
        Dim esito As Integer
        Dim enableControl As Boolean = True

        Me._aggiornaOccupati.Enabled = False
        cmd = Nothing
        cnn = New SqlConnection
        prm = New SqlParameter
        esito = NESSUN_ERRORE

        Try
            If IsNothing(cnn) Then
                cnn = New SqlConnection
            End If

            cnn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.ResVenIxnedor)
            cnn.Open()

            cmd = cnn.CreateCommand
            With cmd
                .CommandText = "SP_SET_OCCUPATI_IN_DATA"
                .CommandType = CommandType.StoredProcedure
                prm = AddParameter(cmd, "@esito", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                .ExecuteNonQuery()
                If IsDBNull(prm.Value) Then
                    esito = 0
                Else
                    esito = CType(prm.Value, Integer)
                End If
            End With

        Catch ex As Exception
            enableControl = False
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(cnn)
            Me._aggiornaOccupati.Enabled = enableControl
        End Try
        Return esito

    End Function

    ''' <summary>
    ''' Each click adds one full-price entry and refreshes the counter label; the reduced-entry and
    ''' lounger buttons below follow the same pattern.
    ''' </summary>
    Private Sub _bnIngressi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnIngressi.Click
        Me._numIngressi = Me._numIngressi + 1
        gestioneVisoreIngressi()
    End Sub

    Private Sub _bnRidotto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRidotto.Click
        Me._numIngressiRidotti = Me._numIngressiRidotti + 1
        gestioneVisoreIngressi()
    End Sub

    Private Sub _bnLettinoInt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnLettinoInt.Click
        Me._numLettini = Me._numLettini + 1
        gestioneVisoreIngressi()
    End Sub

    Private Sub _bnLettinoMez_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnLettinoMez.Click
        Me._numLettiniRidotti = Me._numLettiniRidotti + 1
        gestioneVisoreIngressi()
    End Sub


    ''' <summary>
    ''' Clicking the counter label is the way to cancel a sale in progress: all four counters return
    ''' to zero, which also hides the label.
    ''' </summary>
    Private Sub _lblVisoreIngressi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblVisoreIngressi.Click
        Me._numIngressi = 0
        Me._numIngressiRidotti = 0
        Me._numLettini = 0
        Me._numLettiniRidotti = 0

        gestioneVisoreIngressi()
    End Sub

    ''' <summary>
    ''' The label is hidden exactly when all four counters are zero, and its text is rebuilt on
    ''' every call as four lines, one per category.
    ''' </summary>
    Private Sub gestioneVisoreIngressi()

        If Me._numIngressi = 0 And Me._numIngressiRidotti = 0 And Me._numLettini = 0 And Me._numLettiniRidotti = 0 Then
            Me._lblVisoreIngressi.Visible = False
        Else
            Me._lblVisoreIngressi.Visible = True
        End If

        Me._lblVisoreIngressi.Text = _DG("90020511") & Me._numIngressi.ToString() & vbCrLf & _
                                     _DG("90020512") & Me._numIngressiRidotti.ToString() & vbCrLf & _
                                     _DG("90020513") & Me._numLettini.ToString() & vbCrLf & _
                                     _DG("90020514") & Me._numLettiniRidotti.ToString()
    End Sub

    ''' <summary>
    ''' Draws one ticket page. Each row's y is _Font_01.Height times the row index. Only categories
    ''' with a non-zero count get their two lines. With full-price entries alone, the header takes
    ''' rows 0-3, the entry lines rows 5-6, the total row 8, the two fixed texts rows 10-11 and the
    ''' closing dashes row 13.
    ''' </summary>
    Private Sub _documentoDaStampare_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles _documentoDaStampare.PrintPage
        Dim posizione As Point
        Dim posizione1 As Point
        Dim riga As Integer

        Try
            posizione = New Point(0, 0)
            posizione1 = New Point(Me._tabulazione, 0)
            riga = 0

            posizione.Y = Me._Font_01.Height * riga
            e.Graphics.DrawString("----------------------------------------------------", _
                                  Me._Font_01, Brushes.Black, posizione)
            riga = riga + 1
            posizione.Y = Me._Font_01.Height * riga
            e.Graphics.DrawString(Me._nomeBagno, Me._Font_02, Brushes.Black, posizione)
            riga = riga + 1
            posizione.Y = Me._Font_01.Height * riga
            e.Graphics.DrawString(Me._citta & " - " & Me._provincia, Me._Font_02, Brushes.Black, posizione)
            riga = riga + 1
            posizione.Y = Me._Font_01.Height * riga
            e.Graphics.DrawString(Me._bagnino & " " & Me._telefono, Me._Font_02, Brushes.Black, posizione)
            riga = riga + 2

            If Me._numIngressi > 0 Then
                posizione.Y = Me._Font_01.Height * riga
                e.Graphics.DrawString(_DG("90020515") & Me._numIngressi.ToString(), Me._Font_02, Brushes.Black, posizione)
                riga = riga + 1
                posizione.Y = Me._Font_01.Height * riga
                ' Each line shows the unit price, count and subtotal, with both amounts formatted
                ' by getPrezzoFormattato to the same width.
                e.Graphics.DrawString(_DG("90020516") & getPrezzoFormattato(Me._przNormale) & " x " & Me._numIngressi & " = " & getPrezzoFormattato(Me._przNormale * Me._numIngressi), Me._Font_01, Brushes.Black, posizione)
                riga = riga + 1
            End If

            If Me._numIngressiRidotti > 0 Then
                posizione.Y = Me._Font_01.Height * riga
                e.Graphics.DrawString(_DG("90020517") & Me._numIngressiRidotti.ToString(), Me._Font_02, Brushes.Black, posizione)
                riga = riga + 1
                posizione.Y = Me._Font_01.Height * riga
                e.Graphics.DrawString(_DG("90020518") & getPrezzoFormattato(Me._przRidotto) & " x " & Me._numIngressiRidotti & " = " & getPrezzoFormattato(Me._przRidotto * Me._numIngressiRidotti), Me._Font_01, Brushes.Black, posizione)
                riga = riga + 1
            End If

            If Me._numLettini > 0 Then
                posizione.Y = Me._Font_01.Height * riga
                e.Graphics.DrawString(_DG("90020519") & Me._numLettini.ToString(), Me._Font_02, Brushes.Black, posizione)
                riga = riga + 1
                posizione.Y = Me._Font_01.Height * riga
                e.Graphics.DrawString(_DG("90020520") & getPrezzoFormattato(Me._przLettinoNormale) & " x " & Me._numLettini & " = " & getPrezzoFormattato(Me._przLettinoNormale * Me._numLettini), Me._Font_01, Brushes.Black, posizione)
                riga = riga + 1
            End If

            If Me._numLettiniRidotti > 0 Then
                posizione.Y = Me._Font_01.Height * riga
                e.Graphics.DrawString(_DG("90020521") & Me._numLettiniRidotti.ToString(), Me._Font_02, Brushes.Black, posizione)
                riga = riga + 1
                posizione.Y = Me._Font_01.Height * riga
                e.Graphics.DrawString(_DG("90020522") & getPrezzoFormattato(Me._przLettinoRidotto) & " x " & Me._numLettiniRidotti & " = " & getPrezzoFormattato(Me._przLettinoRidotto * Me._numLettiniRidotti), Me._Font_01, Brushes.Black, posizione)
                riga = riga + 1
            End If

            riga = riga + 1
            posizione.Y = Me._Font_01.Height * riga
            e.Graphics.DrawString(_DG("90020523") & getPrezzoFormattato(Me._prezzoGlobale), Me._Font_02, Brushes.Black, posizione)
            riga = riga + 2
            posizione.Y = Me._Font_01.Height * riga
            posizione1.Y = Me._Font_01.Height * riga
            e.Graphics.DrawString(_DG("90020525"), Me._Font_01, Brushes.Black, posizione)
            riga = riga + 1
            posizione.Y = Me._Font_01.Height * riga
            posizione1.Y = Me._Font_01.Height * riga
            e.Graphics.DrawString(_DG("90020526"), Me._Font_01, Brushes.Black, posizione)
            riga = riga + 2
            posizione.Y = Me._Font_01.Height * riga
            e.Graphics.DrawString("----------------------------------------------------", _
                                  Me._Font_01, Brushes.Black, posizione)
            riga = riga + 1
            ' With _pagineDaStampare at 1, the first page sets HasMorePages to False; a larger
            ' value prints identical copies, because nothing on the page depends on the page
            ' index.
            Me._pagineRimaste = Me._pagineRimaste - 1
            e.HasMorePages = (Me._pagineRimaste > 0)
        Catch ex As Exception
            ' On an exception HasMorePages keeps its default of False, so the print job ends with
            ' whatever was drawn so far.
            MSG_ERR(_DG("90020527"), True)
        End Try

    End Sub

    ''' <summary>
    ''' Reads the four unit prices and the ticket number from the last row returned. With no rows
    ''' the prices keep their previous values and the flag still becomes True; the flag stays False
    ''' only when an exception occurs.
    ''' </summary>
    Private Sub ritornaPrezzoNumeroBiglietto()
        Dim cmd As SqlCommand = Nothing
        Me._operazioneRiuscita = False

        Try
            If IsNothing(Me._conn) Then
                Me._conn = New SqlConnection
            End If

            Me._conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.ResVenIxnedor)
            Me._conn.Open()

            Dim rd As SqlDataReader

            cmd = Me._conn.CreateCommand
            With cmd
                .CommandText = "SP_GET_DATI_BIGLIETTO"
                .CommandType = CommandType.StoredProcedure
                rd = .ExecuteReader
                While rd.Read()

                    ' Prices pass through CDec, so any fractional part from the database is
                    ' kept.
                    Me._przNormale = CDec(rd("PREZZONORMALE"))
                    Me._przRidotto = CDec(rd("PREZZORIDOTTO"))
                    Me._przLettinoNormale = CDec(rd("PREZZOLETTINONORMALE"))
                    Me._przLettinoRidotto = CDec(rd("PREZZOLETTINORIDOTTO"))
                    Me._numeroBiglietto = CInt(rd("NUMERO"))

                End While
                rd.Close()
                Me._operazioneRiuscita = True
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(Me._conn)
        End Try
    End Sub

    ''' <summary>
    ''' Header fields come from the last row returned; with no rows, they keep whatever the previous
    ''' sale left in them.
    ''' </summary>
    Private Sub ritornaDatiIntestazione()
        Dim cmd As SqlCommand = Nothing

        Try
            If IsNothing(Me._conn) Then
                Me._conn = New SqlConnection
            End If

            Me._conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.ResVenIxnedor)
            Me._conn.Open()

            Dim rd As SqlDataReader

            cmd = Me._conn.CreateCommand
            With cmd
                .CommandText = "SP_GET_INTESTAZIONI_SPIAGGIA"
                .CommandType = CommandType.StoredProcedure
                rd = .ExecuteReader
                While rd.Read()

                    Me._nomeBagno = rd("NOMEBAGNO").ToString
                    Me._citta = rd("CITTA").ToString
                    Me._provincia = rd("PROVINCIA").ToString
                    Me._bagnino = rd("BAGNINO").ToString
                    Me._telefono = rd("TELEFONO").ToString

                End While
                rd.Close()
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(Me._conn)
        End Try
    End Sub

    ''' <summary>
    ''' Records the sale total through an input parameter of type SqlDbType.Float;
    ''' _operazioneRiuscita becomes True only after ExecuteNonQuery returns.
    ''' </summary>
    Private Sub inserisciBigliettoSpiaggia(ByVal prezzo As Decimal)
        Dim cmd As SqlCommand = Nothing
        Me._operazioneRiuscita = False

        Try
            If IsNothing(Me._conn) Then
                Me._conn = New SqlConnection
            End If

            Me._conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.ResVenIxnedor)
            Me._conn.Open()

            cmd = Me._conn.CreateCommand

            With cmd
                .CommandText = "SP_INSERT_INGRESSI"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@importo", ParameterDirection.Input, prezzo, SqlDbType.Float, 0)
                .ExecuteNonQuery()
                Me._operazioneRiuscita = True
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(Me._conn)
        End Try
    End Sub


    ''' <summary>
    ''' Two decimals, with the separator of the current culture, right-aligned to 8 characters: 17.5
    ''' becomes "17.50" with three leading spaces, while a 9-character text such as 123456.78 is cut
    ''' to its first 8 characters.
    ''' </summary>
    Private Function getPrezzoFormattato(ByVal prezzo As Decimal) As String
        Dim valPrz As String = ""

        valPrz = UniformaStringa(Format(prezzo, "0.00"), 8, False)

        Return valPrz
    End Function


    ''' <summary>
    ''' Example: ("ab", 4) gives "ab" plus two spaces, ("ab", 4, False) gives two spaces plus "ab",
    ''' and ("abcdef", 4) gives "abcd". A Nothing input has length 0 and becomes lun spaces.
    ''' </summary>
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        Dim tmp As String = ""

        Try
            'La -result- è uguale alla stringa originale di lunghezza fissa, ovvero:
            'Se la sotto-stringa originale è più grande, viene troncata alla lunghezza specificata
            'Se la sotto-stringa originale è più piccola verrà allineata a sinistra o a destra
            If Len(str) >= lun Then
                tmp = Mid(str, 1, lun)
            Else
                If allSin Then
                    tmp = str + Space(lun - Len(str))
                Else
                    tmp = Space(lun - Len(str)) + str
                End If
            End If

            UniformaStringa = tmp
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Walks the installed printer names and stops at the first one equal to nomeStampante; an
    ''' empty list, or no match, returns False.
    ''' </summary>
    Private Function VERIFICA_STAMPANTE_DI_SISTEMA_PRESENTE(ByVal nomeStampante As String) As Boolean

        'funzione che verifica che la stampante di sistema impostata sia presente

        Dim esito As Boolean = False
        Dim i As Integer
        Dim str As String

        Try
            'Questo è il metodo per controllare se le stampanti di rete sono correttamente presenti
            For i = 0 To PrinterSettings.InstalledPrinters.Count - 1
                str = PrinterSettings.InstalledPrinters(i).ToString
                If str = nomeStampante Then
                    'stampante trovata
                    esito = True
                    Exit For
                End If
            Next i

        Catch ex As Exception
            Throw ex
        End Try

        Return esito

    End Function


    ''' <summary>
    ''' Forwards the planning control's click unchanged to the host, with the same object code and
    ''' commitment code.
    ''' </summary>
    Private Sub _planning_PLANNING_CLICK(ByVal codiceOggetto As Integer, ByVal codiceImpegno As String) Handles _planning.PLANNING_CLICK

        Try
            RaiseEvent PLANNING_CLICK(codiceOggetto, codiceImpegno)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
