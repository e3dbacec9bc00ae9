' Shows a day as 48 half-hour labels and lets the user pick one contiguous range of slots, keeping
' each slot's state (Libera, Occupata, Selezionata) in _matriceStatoLabel together with a start
' and end index. Setting giorno reloads every slot by calling a stored procedure once per half
' hour with codiceAccessorio, codiceImpegno, quantitaRichiesta, anno, mese and giorno, so those
' must be set before giorno. Label clicks and the dalle/alle properties both edit the same array
' and indexes. Every change is turned back into the dalleOra/dalleMinuti/alleOra/alleMinuti fields
' and announced through selectionChanged. Label layout, text, tooltip and enabled state come from
' an XML file and are reapplied when _schermo reports a new screen resolution.
Imports System.Data.SqlClient
Imports ElriTor
Imports ElriTor.Schermo

Public Class planningHours

#Region "Costanti"
    Private Const MSGPREFX As String = "9007"
    Private Const NESSUN_ERRORE As Integer = 0
#End Region

#Region "Variabili"
    ''' <summary>
    ''' Source of every layout value read by ConfiguraControllo; it is created in the constructor
    ''' before RidisegnaForm runs, so any redraw depends on that file having loaded.
    ''' </summary>
    Private _handFileXml As ElriTor.SostitutoHandlerXml
    ''' <summary>
    ''' Declared WithEvents so that _schermo_ChangedScreenResolution receives the
    ''' ChangedScreenResolution event of the instance assigned in the constructor.
    ''' </summary>
    Friend WithEvents _schermo As ElriTor.Schermo
    ''' <summary>
    ''' Created on the first database query and then reused for each of the 48 queries of a load and
    ''' for later loads; its connection string is assigned again on every query.
    ''' </summary>
    Private _conn As SqlConnection
    ''' <summary>
    ''' One ToolTip shared by all labels; SetToolTip on the same control replaces its earlier text,
    ''' so repeated redraws do not pile up tooltips.
    ''' </summary>
    Private _tooltipControlli As New ToolTip()
    Private _codiceAccessorio As String = ""
    Private _codiceImpegno As String = ""
    Private _quantitaRichiesta As Integer = 0
    ''' <summary>
    ''' Year, month and day default to the date at construction; only the giorno setter reloads the
    ''' slots, so changing anno or mese alone leaves the displayed states unchanged.
    ''' </summary>
    Private _year As Integer = Now.Year
    Private _month As Integer = Now.Month
    Private _day As Integer = Now.Day
    ''' <summary>
    ''' Indexes 0 to 47, one per half hour, addressed through mezzOre. Index i covers the half hour
    ''' starting at i * 30 minutes after midnight, e.g. index 19 covers 09:30 to 10:00 and is shown
    ''' by _lbl1000.
    ''' </summary>
    Private _matriceStatoLabel(47) As statoMezzOra
    ''' <summary>
    ''' -1 means no selection; otherwise both indexes are set and inizio is not above fine. The two
    ''' are always changed together by the click and property paths.
    ''' </summary>
    Private _mezzOraInizioSelezione As Integer = -1
    Private _mezzOraFineSelezione As Integer = -1
    ''' <summary>
    ''' Public view of the selection, recomputed from the indexes by
    ''' aggiornaVariabiliInizioFineSelezione; all four are -1 when nothing is selected, and the alle
    ''' pair is the end time of the last selected slot.
    ''' </summary>
    Private _dalleOra As Integer = -1
    Private _dalleMinuti As Integer = -1
    Private _alleOra As Integer = -1
    Private _alleMinuti As Integer = -1
    ''' <summary>
    ''' Message shown when an Occupata slot is clicked; the text is looked up through
    ''' Libreria_Impostazioni._DG by key.
    ''' </summary>
    Private IMPOSSIBILESELEZIONARE As String = Libreria_Impostazioni._DG("90070501")
    Private AVVISO As String = Libreria_Impostazioni._DG("90070502")
#End Region

    ''' <summary>
    ''' Each member name is the end time of its half hour and its value is the array index: _0030 =
    ''' 0 covers 00:00 to 00:30 and _0000 = 47 covers 23:30 to midnight. Loops run from _0030 to
    ''' _0000, so the members must stay in this order with consecutive values.
    ''' </summary>
    Enum mezzOre
        _0030 = 0
        _0100
        _0130
        _0200
        _0230
        _0300
        _0330
        _0400
        _0430
        _0500
        _0530
        _0600
        _0630
        _0700
        _0730
        _0800
        _0830
        _0900
        _0930
        _1000
        _1030
        _1100
        _1130
        _1200
        _1230
        _1300
        _1330
        _1400
        _1430
        _1500
        _1530
        _1600
        _1630
        _1700
        _1730
        _1800
        _1830
        _1900
        _1930
        _2000
        _2030
        _2100
        _2130
        _2200
        _2230
        _2300
        _2330
        _0000
    End Enum

    ''' <summary>
    ''' Libera and Occupata come from the database. Selezionata is only ever set on slots that were
    ''' Libera.
    ''' </summary>
    Private Enum statoMezzOra
        ''' <summary>
        ''' Libera is 0, the default of a new Integer-backed array, so before the first load every
        ''' slot reads as Libera.
        ''' </summary>
        Libera = 0
        Occupata
        Selezionata
    End Enum

#Region "Eventi"

    ''' <summary>
    ''' Raised at the end of every aggiornaVariabiliInizioFineSelezione call, including when the
    ''' selection is cleared or a click leaves it unchanged; handlers should read the dalle/alle
    ''' properties for the current range.
    ''' </summary>
    Public Event selectionChanged(ByVal sender As Object)

#End Region

#Region "Proprieta"

    ''' <summary>
    ''' Setting this does not reload the slots; the new value only takes effect at the next giorno
    ''' assignment.
    ''' </summary>
    Public Property codiceAccessorio() As String
        Get
            Return _codiceAccessorio
        End Get
        Set(ByVal valore As String)
            _codiceAccessorio = valore
        End Set
    End Property

    Public Property codiceImpegno() As String
        Get
            Return _codiceImpegno
        End Get
        Set(ByVal valore As String)
            _codiceImpegno = valore
        End Set
    End Property

    Public Property quantitaRichiesta() As Integer
        Get
            Return _quantitaRichiesta
        End Get
        Set(ByVal valore As Integer)
            _quantitaRichiesta = valore
        End Set
    End Property

    ''' <summary>
    ''' Plain storage with no reload; set anno and mese before giorno, which is the only date
    ''' property that triggers a reload.
    ''' </summary>
    Public Property anno() As Integer
        Get
            Return _year
        End Get
        Set(ByVal value As Integer)
            _year = value
        End Set
    End Property

    Public Property mese() As Integer
        Get
            Return _month
        End Get
        Set(ByVal value As Integer)
            _month = value
        End Set
    End Property

    Public Property giorno() As Integer
        Get
            Return _day
        End Get
        Set(ByVal value As Integer)
            ' Stores the day first because caricaMatriceStatoLabel reads giorno through the
            ' property for each query.
            _day = value
            ' Queries all 48 slots for the new date and repaints the labels.
            caricaMatriceStatoLabel()
            annullaInteraSelezione()
            ' The old indexes refer to the previous day's selection, so they are dropped before
            ' the dalle/alle fields are recomputed.
            _mezzOraInizioSelezione = -1
            _mezzOraFineSelezione = -1
            ' With both indexes at -1 this sets all four dalle/alle fields to -1 and raises
            ' selectionChanged.
            aggiornaVariabiliInizioFineSelezione()
        End Set
    End Property

    ''' <summary>
    ''' The dalle/alle setters only store values; the range is rebuilt when alleMinuti is set, so
    ''' assign dalleOra, dalleMinuti and alleOra first and alleMinuti last.
    ''' </summary>
    Public Property dalleOra() As Integer
        Get
            Return _dalleOra
        End Get
        Set(ByVal value As Integer)
            _dalleOra = value
        End Set
    End Property

    Public Property dalleMinuti() As Integer
        Get
            Return _dalleMinuti
        End Get
        Set(ByVal value As Integer)
            _dalleMinuti = value
        End Set
    End Property

    Public Property alleOra() As Integer
        Get
            Return _alleOra
        End Get
        Set(ByVal value As Integer)
            _alleOra = value
        End Set
    End Property

    Public Property alleMinuti() As Integer
        Get
            Return _alleMinuti
        End Get
        Set(ByVal value As Integer)
            ' Setting this last value triggers impostaSelezioneDaEsterno, which validates all four
            ' values and replaces any current selection with the requested range.
            _alleMinuti = value
            impostaSelezioneDaEsterno()
        End Set
    End Property

#End Region

#Region "Costruttori"


    ''' <summary>
    ''' Builds the designer controls, loads the layout XML, reads the screen resolution and
    ''' positions the 48 labels. It does not load slot states; the labels keep their designer
    ''' colours until giorno is set.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        Dim mySub As String = "New"

        Try

            'Chiamata richesta da proggettazione windows form.
            InitializeComponent()

            'Instanzio handler per xml
            _handFileXml = New ElriTor.SostitutoHandlerXml("..\..\Configs\planningHours.xml")

            'Variabile di uscita per le chiamate
            Dim myErrCode As Short = NESSUN_ERRORE

            'Instanzio lo schermo con le dimensioni in pixel
            _schermo = New ElriTor.Schermo()

            'Ricavo la risoluzione video e la assegno allo schermo
            Call _schermo.getRisoluzioneSchermo()

            'Ridimensiono e riposiziono tutti i controlli
            Call RidisegnaForm(myErrCode, _schermo.Schermo)

            ' myErrCode stays NESSUN_ERRORE unless RidisegnaForm caught a failure and set it to
            ' -1, in which case only a general error message is shown.
            Select Case myErrCode
                Case NESSUN_ERRORE

                Case Else
                    Call VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)

            End Select

        Catch exc As Exception
            ' Catches failures outside RidisegnaForm, such as loading the XML file or reading the
            ' resolution, and shows the traced error.
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(exc, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

#End Region

#Region "Gestione schermo"

    ''' <summary>
    ''' Applies one control's layout from the XML node whose nome attribute equals nome: x, y, width
    ''' and height are parsed with Double.Parse under the current culture and scaled for the current
    ''' resolution, then text, tooltip and enabled state are applied.
    ''' </summary>
    Private Sub ConfiguraControllo(ByVal controllo As Control, ByVal nome As String, ByVal immagine As String)

        Dim myTooltip As ToolTip

        Try

            myTooltip = _tooltipControlli

            controllo.Location = New Point(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/x/text()")), _schermo.Schermo), OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/y/text()")), _schermo.Schermo))
            controllo.Size = New System.Drawing.Size(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/width/text()")), _schermo.Schermo), OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/height/text()")), _schermo.Schermo))

            ' An image is applied only when a non-empty path was passed in.
            If (Not immagine.Equals(String.Empty)) Then
                Dim vecchiaImmagine As System.Drawing.Image = CType(controllo, Button).Image
                CType(controllo, Button).Image = System.Drawing.Image.FromFile(OLD_FUNCTION.MakePathForImage(immagine, _schermo.Schermo))
                ' The replaced image is disposed after the new one is assigned, releasing the
                ' resources and file lock that Image.FromFile holds until disposal.
                If vecchiaImmagine IsNot Nothing Then vecchiaImmagine.Dispose()
            End If

            controllo.Text = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/text/text()")

            myTooltip.SetToolTip(controllo, _handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/tooltip/text()"))

            ' This lookup matches a controllo node anywhere in the document, not only under
            ' parametri/controlli; CBool accepts "True"/"False" or numeric text in the valid
            ' attribute.
            controllo.Enabled = CBool(_handFileXml.GetValue("//controllo[@nome='" & nome & "']/@valid"))

        Catch exc As Exception
            ' Rethrown so RidisegnaForm can record the failure in its error code.
            Throw exc

        End Try

    End Sub

    ''' <summary>
    ''' Configures the labels in the fixed order 00:30 through 00:00; the first label that throws
    ''' stops the sequence, so labels before it are updated and the rest keep their previous layout.
    ''' </summary>
    Private Sub RidisegnaForm(ByRef errCode As Short, ByVal resolution As ElriTor.Values.Risoluzione)

        Dim MySub As String = "RidisegnaForm"

        Try
            ' Each call reads the label's image path from the same XML node and passes it so
            ' ConfiguraControllo can decide whether to load an image.
            Call ConfiguraControllo(_lbl0030, "_lbl0030", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl0030']/image/text()"))
            Call ConfiguraControllo(_lbl0100, "_lbl0100", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl0100']/image/text()"))
            Call ConfiguraControllo(_lbl0130, "_lbl0130", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl0130']/image/text()"))
            Call ConfiguraControllo(_lbl0200, "_lbl0200", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl0200']/image/text()"))
            Call ConfiguraControllo(_lbl0230, "_lbl0230", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl0230']/image/text()"))
            Call ConfiguraControllo(_lbl0300, "_lbl0300", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl0300']/image/text()"))
            Call ConfiguraControllo(_lbl0330, "_lbl0330", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl0330']/image/text()"))
            Call ConfiguraControllo(_lbl0400, "_lbl0400", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl0400']/image/text()"))
            Call ConfiguraControllo(_lbl0430, "_lbl0430", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl0430']/image/text()"))
            Call ConfiguraControllo(_lbl0500, "_lbl0500", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl0500']/image/text()"))
            Call ConfiguraControllo(_lbl0530, "_lbl0530", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl0530']/image/text()"))
            Call ConfiguraControllo(_lbl0600, "_lbl0600", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl0600']/image/text()"))
            Call ConfiguraControllo(_lbl0630, "_lbl0630", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl0630']/image/text()"))
            Call ConfiguraControllo(_lbl0700, "_lbl0700", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl0700']/image/text()"))
            Call ConfiguraControllo(_lbl0730, "_lbl0730", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl0730']/image/text()"))
            Call ConfiguraControllo(_lbl0800, "_lbl0800", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl0800']/image/text()"))
            Call ConfiguraControllo(_lbl0830, "_lbl0830", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl0830']/image/text()"))
            Call ConfiguraControllo(_lbl0900, "_lbl0900", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl0900']/image/text()"))
            Call ConfiguraControllo(_lbl0930, "_lbl0930", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl0930']/image/text()"))
            Call ConfiguraControllo(_lbl1000, "_lbl1000", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl1000']/image/text()"))
            Call ConfiguraControllo(_lbl1030, "_lbl1030", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl1030']/image/text()"))
            Call ConfiguraControllo(_lbl1100, "_lbl1100", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl1100']/image/text()"))
            Call ConfiguraControllo(_lbl1130, "_lbl1130", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl1130']/image/text()"))
            Call ConfiguraControllo(_lbl1200, "_lbl1200", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl1200']/image/text()"))
            Call ConfiguraControllo(_lbl1230, "_lbl1230", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl1230']/image/text()"))
            Call ConfiguraControllo(_lbl1300, "_lbl1300", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl1300']/image/text()"))
            Call ConfiguraControllo(_lbl1330, "_lbl1330", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl1330']/image/text()"))
            Call ConfiguraControllo(_lbl1400, "_lbl1400", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl1400']/image/text()"))
            Call ConfiguraControllo(_lbl1430, "_lbl1430", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl1430']/image/text()"))
            Call ConfiguraControllo(_lbl1500, "_lbl1500", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl1500']/image/text()"))
            Call ConfiguraControllo(_lbl1530, "_lbl1530", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl1530']/image/text()"))
            Call ConfiguraControllo(_lbl1600, "_lbl1600", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl1600']/image/text()"))
            Call ConfiguraControllo(_lbl1630, "_lbl1630", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl1630']/image/text()"))
            Call ConfiguraControllo(_lbl1700, "_lbl1700", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl1700']/image/text()"))
            Call ConfiguraControllo(_lbl1730, "_lbl1730", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl1730']/image/text()"))
            Call ConfiguraControllo(_lbl1800, "_lbl1800", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl1800']/image/text()"))
            Call ConfiguraControllo(_lbl1830, "_lbl1830", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl1830']/image/text()"))
            Call ConfiguraControllo(_lbl1900, "_lbl1900", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl1900']/image/text()"))
            Call ConfiguraControllo(_lbl1930, "_lbl1930", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl1930']/image/text()"))
            Call ConfiguraControllo(_lbl2000, "_lbl2000", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl2000']/image/text()"))
            Call ConfiguraControllo(_lbl2030, "_lbl2030", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl2030']/image/text()"))
            Call ConfiguraControllo(_lbl2100, "_lbl2100", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl2100']/image/text()"))
            Call ConfiguraControllo(_lbl2130, "_lbl2130", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl2130']/image/text()"))
            Call ConfiguraControllo(_lbl2200, "_lbl2200", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl2200']/image/text()"))
            Call ConfiguraControllo(_lbl2230, "_lbl2230", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl2230']/image/text()"))
            Call ConfiguraControllo(_lbl2300, "_lbl2300", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl2300']/image/text()"))
            Call ConfiguraControllo(_lbl2330, "_lbl2330", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl2330']/image/text()"))
            Call ConfiguraControllo(_lbl0000, "_lbl0000", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lbl0000']/image/text()"))

        Catch exc As Exception
            Call GestioneErrori.TraceErr(exc, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode)

            ' -1 is the only failure value; callers treat anything other than NESSUN_ERRORE as a
            ' general error.
            errCode = -1

        End Try
    End Sub

    ''' <summary>
    ''' Stores the resolution carried by the event into _schermo before redrawing, because
    ''' ConfiguraControllo scales every value with _schermo.Schermo.
    ''' </summary>
    Private Sub _schermo_ChangedScreenResolution(ByVal sender As Object, ByVal args As ChangedScreenResolutionEventArgs) Handles _schermo.ChangedScreenResolution

        Dim mySub As String = "_schermo_ChangedScreenResolution()"

        Try

            'Variabile di uscita per le chiamate
            Dim myErrCode As Short = NESSUN_ERRORE

            'Assegno la risoluzione alle proprietà
            Me._schermo.Schermo = args.NewResolution

            ' Same error handling as the constructor: a non-zero code shows the general error
            ' message.
            Call RidisegnaForm(myErrCode, Me._schermo.Schermo)

            Select Case myErrCode
                Case NESSUN_ERRORE

                Case Else
                    Call VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)

            End Select

        Catch exc As Exception
            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(exc, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Asks _schermo to read the resolution on every timer tick; this control reacts to a change
    ''' only through the ChangedScreenResolution handler above.
    ''' </summary>
    Private Sub orologio_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles orologio.Tick
        Call Me._schermo.getRisoluzioneSchermo()
    End Sub

#End Region

#Region "Gestione Matrice"

    ''' <summary>
    ''' Rebuilds all 48 slot states from the database, or marks them all Libera when
    ''' codiceAccessorio is Nothing or empty, then repaints every label. Any previous Selezionata
    ''' mark is overwritten by the new state.
    ''' </summary>
    Private Sub caricaMatriceStatoLabel()
        Try
            If Not IsNothing(_codiceAccessorio) Then
                If _codiceAccessorio <> "" Then
                    ' One stored procedure call per slot, so a full load is 48 round trips, each
                    ' opening the connection.
                    For scorriMezzora As mezzOre = mezzOre._0030 To mezzOre._0000
                        ' True from the query means free; any failure or a zero or null @stato
                        ' yields False and the slot becomes Occupata. Example: index 19 queries
                        ' ora 9, minuti 30.
                        If Not verificaStatoAccessorioInDataConOra(getOreFromMezzOra(scorriMezzora), getMinutiFromMezzOra(scorriMezzora)) Then
                            _matriceStatoLabel(scorriMezzora) = statoMezzOra.Occupata
                        Else
                            _matriceStatoLabel(scorriMezzora) = statoMezzOra.Libera
                        End If
                    Next
                Else
                    ' No code to query, so every slot is shown as Libera.
                    For scorriMezzora As mezzOre = mezzOre._0030 To mezzOre._0000
                        _matriceStatoLabel(scorriMezzora) = statoMezzOra.Libera
                    Next
                End If
            Else
                For scorriMezzora As mezzOre = mezzOre._0030 To mezzOre._0000
                    _matriceStatoLabel(scorriMezzora) = statoMezzOra.Libera
                Next
            End If
            ' Repaints after the whole array is filled so labels never show a partly loaded day.
            aggiornaColoreLabels()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Function verificaStatoAccessorioInDataConOra(ByVal ora As Integer, ByVal minuti As Integer) As Boolean
        Dim intResult As Integer = 0
        Dim cmd As SqlCommand = Nothing
        Try
            ' Created once and kept in _conn for later calls.
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection()
            End If
            ' The connection string is taken from GestioneDB for Values.Applicativo.MagentoBE on
            ' every call before opening.
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.MagentoBE)
            _conn.Open()
            Dim parOUT As New SqlParameter
            cmd = _conn.CreateCommand()
            With cmd
                .CommandText = "SP_GET_STATO_ACCESSORIO_IN_MEZZORA"
                .CommandType = CommandType.StoredProcedure
                ' The two code parameters are sent as NChar of length 16; the numeric ones as Int.
                OLD_FUNCTION.AddParameter(cmd, "@codice", ParameterDirection.Input, _codiceAccessorio, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@codiceimpegno", ParameterDirection.Input, _codiceImpegno, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@quantitarichiesta", ParameterDirection.Input, _quantitaRichiesta, SqlDbType.Int, 0)
                OLD_FUNCTION.AddParameter(cmd, "@anno", ParameterDirection.Input, anno, SqlDbType.Int, 0)
                OLD_FUNCTION.AddParameter(cmd, "@mese", ParameterDirection.Input, mese, SqlDbType.Int, 0)
                OLD_FUNCTION.AddParameter(cmd, "@giorno", ParameterDirection.Input, giorno, SqlDbType.Int, 0)
                OLD_FUNCTION.AddParameter(cmd, "@ora", ParameterDirection.Input, ora, SqlDbType.Int, 0)
                OLD_FUNCTION.AddParameter(cmd, "@minuti", ParameterDirection.Input, minuti, SqlDbType.Int, 0)
                ' The output parameter is kept so its value can be read after ExecuteNonQuery.
                parOUT = OLD_FUNCTION.AddParameter(cmd, "@stato", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With
            ' A DBNull output leaves intResult at 0, which counts as not free.
            If Not IsDBNull(parOUT.Value) Then
                intResult = CInt(parOUT.Value)
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            ' Runs whether the query succeeded or threw, handing the connection to
            ' OLD_FUNCTION.CheckConnection.
            OLD_FUNCTION.CheckConnection(_conn)
        End Try
        ' Maps @stato to a Boolean: 0 or null gives False (Occupata), any other value, e.g. 1,
        ' gives True (Libera).
        If intResult = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Repaints all 48 labels from the array; each label must be paired with the mezzOre member of
    ''' the same name or the colours would land on the wrong half hour.
    ''' </summary>
    Private Sub aggiornaColoreLabels()
        Try
            Call Me.aggiornaColoreLabel(Me._lbl0030, Me._matriceStatoLabel(planningHours.mezzOre._0030))
            Call Me.aggiornaColoreLabel(Me._lbl0100, Me._matriceStatoLabel(planningHours.mezzOre._0100))
            Call Me.aggiornaColoreLabel(Me._lbl0130, Me._matriceStatoLabel(planningHours.mezzOre._0130))
            Call Me.aggiornaColoreLabel(Me._lbl0200, Me._matriceStatoLabel(planningHours.mezzOre._0200))
            Call Me.aggiornaColoreLabel(Me._lbl0230, Me._matriceStatoLabel(planningHours.mezzOre._0230))
            Call Me.aggiornaColoreLabel(Me._lbl0300, Me._matriceStatoLabel(planningHours.mezzOre._0300))
            Call Me.aggiornaColoreLabel(Me._lbl0330, Me._matriceStatoLabel(planningHours.mezzOre._0330))
            Call Me.aggiornaColoreLabel(Me._lbl0400, Me._matriceStatoLabel(planningHours.mezzOre._0400))
            Call Me.aggiornaColoreLabel(Me._lbl0430, Me._matriceStatoLabel(planningHours.mezzOre._0430))
            Call Me.aggiornaColoreLabel(Me._lbl0500, Me._matriceStatoLabel(planningHours.mezzOre._0500))
            Call Me.aggiornaColoreLabel(Me._lbl0530, Me._matriceStatoLabel(planningHours.mezzOre._0530))
            Call Me.aggiornaColoreLabel(Me._lbl0600, Me._matriceStatoLabel(planningHours.mezzOre._0600))
            Call Me.aggiornaColoreLabel(Me._lbl0630, Me._matriceStatoLabel(planningHours.mezzOre._0630))
            Call Me.aggiornaColoreLabel(Me._lbl0700, Me._matriceStatoLabel(planningHours.mezzOre._0700))
            Call Me.aggiornaColoreLabel(Me._lbl0730, Me._matriceStatoLabel(planningHours.mezzOre._0730))
            Call Me.aggiornaColoreLabel(Me._lbl0800, Me._matriceStatoLabel(planningHours.mezzOre._0800))
            Call Me.aggiornaColoreLabel(Me._lbl0830, Me._matriceStatoLabel(planningHours.mezzOre._0830))
            Call Me.aggiornaColoreLabel(Me._lbl0900, Me._matriceStatoLabel(planningHours.mezzOre._0900))
            Call Me.aggiornaColoreLabel(Me._lbl0930, Me._matriceStatoLabel(planningHours.mezzOre._0930))
            Call Me.aggiornaColoreLabel(Me._lbl1000, Me._matriceStatoLabel(planningHours.mezzOre._1000))
            Call Me.aggiornaColoreLabel(Me._lbl1030, Me._matriceStatoLabel(planningHours.mezzOre._1030))
            Call Me.aggiornaColoreLabel(Me._lbl1100, Me._matriceStatoLabel(planningHours.mezzOre._1100))
            Call Me.aggiornaColoreLabel(Me._lbl1130, Me._matriceStatoLabel(planningHours.mezzOre._1130))
            Call Me.aggiornaColoreLabel(Me._lbl1200, Me._matriceStatoLabel(planningHours.mezzOre._1200))
            Call Me.aggiornaColoreLabel(Me._lbl1230, Me._matriceStatoLabel(planningHours.mezzOre._1230))
            Call Me.aggiornaColoreLabel(Me._lbl1300, Me._matriceStatoLabel(planningHours.mezzOre._1300))
            Call Me.aggiornaColoreLabel(Me._lbl1330, Me._matriceStatoLabel(planningHours.mezzOre._1330))
            Call Me.aggiornaColoreLabel(Me._lbl1400, Me._matriceStatoLabel(planningHours.mezzOre._1400))
            Call Me.aggiornaColoreLabel(Me._lbl1430, Me._matriceStatoLabel(planningHours.mezzOre._1430))
            Call Me.aggiornaColoreLabel(Me._lbl1500, Me._matriceStatoLabel(planningHours.mezzOre._1500))
            Call Me.aggiornaColoreLabel(Me._lbl1530, Me._matriceStatoLabel(planningHours.mezzOre._1530))
            Call Me.aggiornaColoreLabel(Me._lbl1600, Me._matriceStatoLabel(planningHours.mezzOre._1600))
            Call Me.aggiornaColoreLabel(Me._lbl1630, Me._matriceStatoLabel(planningHours.mezzOre._1630))
            Call Me.aggiornaColoreLabel(Me._lbl1700, Me._matriceStatoLabel(planningHours.mezzOre._1700))
            Call Me.aggiornaColoreLabel(Me._lbl1730, Me._matriceStatoLabel(planningHours.mezzOre._1730))
            Call Me.aggiornaColoreLabel(Me._lbl1800, Me._matriceStatoLabel(planningHours.mezzOre._1800))
            Call Me.aggiornaColoreLabel(Me._lbl1830, Me._matriceStatoLabel(planningHours.mezzOre._1830))
            Call Me.aggiornaColoreLabel(Me._lbl1900, Me._matriceStatoLabel(planningHours.mezzOre._1900))
            Call Me.aggiornaColoreLabel(Me._lbl1930, Me._matriceStatoLabel(planningHours.mezzOre._1930))
            Call Me.aggiornaColoreLabel(Me._lbl2000, Me._matriceStatoLabel(planningHours.mezzOre._2000))
            Call Me.aggiornaColoreLabel(Me._lbl2030, Me._matriceStatoLabel(planningHours.mezzOre._2030))
            Call Me.aggiornaColoreLabel(Me._lbl2100, Me._matriceStatoLabel(planningHours.mezzOre._2100))
            Call Me.aggiornaColoreLabel(Me._lbl2130, Me._matriceStatoLabel(planningHours.mezzOre._2130))
            Call Me.aggiornaColoreLabel(Me._lbl2200, Me._matriceStatoLabel(planningHours.mezzOre._2200))
            Call Me.aggiornaColoreLabel(Me._lbl2230, Me._matriceStatoLabel(planningHours.mezzOre._2230))
            Call Me.aggiornaColoreLabel(Me._lbl2300, Me._matriceStatoLabel(planningHours.mezzOre._2300))
            Call Me.aggiornaColoreLabel(Me._lbl2330, Me._matriceStatoLabel(planningHours.mezzOre._2330))
            Call Me.aggiornaColoreLabel(Me._lbl0000, Me._matriceStatoLabel(planningHours.mezzOre._0000))
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Colour code for a slot: Libera green on black text, Occupata blue with white text,
    ''' Selezionata orange with black text.
    ''' </summary>
    Private Sub aggiornaColoreLabel(ByRef labelDaAggiornare As Label, ByVal statoLabel As statoMezzOra)
        Try
            Select Case statoLabel
                Case statoMezzOra.Libera
                    labelDaAggiornare.BackColor = Color.Green
                    labelDaAggiornare.ForeColor = Color.Black
                Case statoMezzOra.Occupata
                    labelDaAggiornare.BackColor = Color.Blue
                    labelDaAggiornare.ForeColor = Color.White
                Case statoMezzOra.Selezionata
                    labelDaAggiornare.BackColor = Color.Orange
                    labelDaAggiornare.ForeColor = Color.Black
            End Select
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Each click handler passes its own label and its mezzOre member; all selection rules live in
    ''' gestioneGeneraleClick.
    ''' </summary>
    Private Sub _lbl0030_Click(sender As System.Object, e As System.EventArgs) Handles _lbl0030.Click
        gestioneGeneraleClick(_lbl0030, mezzOre._0030)
    End Sub

    Private Sub _lbl0100_Click(sender As System.Object, e As System.EventArgs) Handles _lbl0100.Click
        gestioneGeneraleClick(_lbl0100, mezzOre._0100)
    End Sub

    Private Sub _lbl0130_Click(sender As System.Object, e As System.EventArgs) Handles _lbl0130.Click
        gestioneGeneraleClick(_lbl0130, mezzOre._0130)
    End Sub

    Private Sub _lbl0200_Click(sender As System.Object, e As System.EventArgs) Handles _lbl0200.Click
        gestioneGeneraleClick(_lbl0200, mezzOre._0200)
    End Sub

    Private Sub _lbl0230_Click(sender As System.Object, e As System.EventArgs) Handles _lbl0230.Click
        gestioneGeneraleClick(_lbl0230, mezzOre._0230)
    End Sub

    Private Sub _lbl0300_Click(sender As System.Object, e As System.EventArgs) Handles _lbl0300.Click
        gestioneGeneraleClick(_lbl0300, mezzOre._0300)
    End Sub

    Private Sub _lbl0330_Click(sender As System.Object, e As System.EventArgs) Handles _lbl0330.Click
        gestioneGeneraleClick(_lbl0330, mezzOre._0330)
    End Sub

    Private Sub _lbl0400_Click(sender As System.Object, e As System.EventArgs) Handles _lbl0400.Click
        gestioneGeneraleClick(_lbl0400, mezzOre._0400)
    End Sub

    Private Sub _lbl0430_Click(sender As System.Object, e As System.EventArgs) Handles _lbl0430.Click
        gestioneGeneraleClick(_lbl0430, mezzOre._0430)
    End Sub

    Private Sub _lbl0500_Click(sender As System.Object, e As System.EventArgs) Handles _lbl0500.Click
        gestioneGeneraleClick(_lbl0500, mezzOre._0500)
    End Sub

    Private Sub _lbl0530_Click(sender As System.Object, e As System.EventArgs) Handles _lbl0530.Click
        gestioneGeneraleClick(_lbl0530, mezzOre._0530)
    End Sub

    Private Sub _lbl0600_Click(sender As System.Object, e As System.EventArgs) Handles _lbl0600.Click
        gestioneGeneraleClick(_lbl0600, mezzOre._0600)
    End Sub

    Private Sub _lbl0630_Click(sender As System.Object, e As System.EventArgs) Handles _lbl0630.Click
        gestioneGeneraleClick(_lbl0630, mezzOre._0630)
    End Sub

    Private Sub _lbl0700_Click(sender As System.Object, e As System.EventArgs) Handles _lbl0700.Click
        gestioneGeneraleClick(_lbl0700, mezzOre._0700)
    End Sub

    Private Sub _lbl0730_Click(sender As System.Object, e As System.EventArgs) Handles _lbl0730.Click
        gestioneGeneraleClick(_lbl0730, mezzOre._0730)
    End Sub

    Private Sub _lbl0800_Click(sender As System.Object, e As System.EventArgs) Handles _lbl0800.Click
        gestioneGeneraleClick(_lbl0800, mezzOre._0800)
    End Sub

    Private Sub _lbl0830_Click(sender As System.Object, e As System.EventArgs) Handles _lbl0830.Click
        gestioneGeneraleClick(_lbl0830, mezzOre._0830)
    End Sub

    Private Sub _lbl0900_Click(sender As System.Object, e As System.EventArgs) Handles _lbl0900.Click
        gestioneGeneraleClick(_lbl0900, mezzOre._0900)
    End Sub

    Private Sub _lbl0930_Click(sender As System.Object, e As System.EventArgs) Handles _lbl0930.Click
        gestioneGeneraleClick(_lbl0930, mezzOre._0930)
    End Sub

    Private Sub _lbl1000_Click(sender As System.Object, e As System.EventArgs) Handles _lbl1000.Click
        gestioneGeneraleClick(_lbl1000, mezzOre._1000)
    End Sub

    Private Sub _lbl1030_Click(sender As System.Object, e As System.EventArgs) Handles _lbl1030.Click
        gestioneGeneraleClick(_lbl1030, mezzOre._1030)
    End Sub

    Private Sub _lbl1100_Click(sender As System.Object, e As System.EventArgs) Handles _lbl1100.Click
        gestioneGeneraleClick(_lbl1100, mezzOre._1100)
    End Sub

    Private Sub _lbl1130_Click(sender As System.Object, e As System.EventArgs) Handles _lbl1130.Click
        gestioneGeneraleClick(_lbl1130, mezzOre._1130)
    End Sub

    Private Sub _lbl1200_Click(sender As System.Object, e As System.EventArgs) Handles _lbl1200.Click
        gestioneGeneraleClick(_lbl1200, mezzOre._1200)
    End Sub

    Private Sub _lbl1230_Click(sender As System.Object, e As System.EventArgs) Handles _lbl1230.Click
        gestioneGeneraleClick(_lbl1230, mezzOre._1230)
    End Sub

    Private Sub _lbl1300_Click(sender As System.Object, e As System.EventArgs) Handles _lbl1300.Click
        gestioneGeneraleClick(_lbl1300, mezzOre._1300)
    End Sub

    Private Sub _lbl1330_Click(sender As System.Object, e As System.EventArgs) Handles _lbl1330.Click
        gestioneGeneraleClick(_lbl1330, mezzOre._1330)
    End Sub

    Private Sub _lbl1400_Click(sender As System.Object, e As System.EventArgs) Handles _lbl1400.Click
        gestioneGeneraleClick(_lbl1400, mezzOre._1400)
    End Sub

    Private Sub _lbl1430_Click(sender As System.Object, e As System.EventArgs) Handles _lbl1430.Click
        gestioneGeneraleClick(_lbl1430, mezzOre._1430)
    End Sub

    Private Sub _lbl1500_Click(sender As System.Object, e As System.EventArgs) Handles _lbl1500.Click
        gestioneGeneraleClick(_lbl1500, mezzOre._1500)
    End Sub

    Private Sub _lbl1530_Click(sender As System.Object, e As System.EventArgs) Handles _lbl1530.Click
        gestioneGeneraleClick(_lbl1530, mezzOre._1530)
    End Sub

    Private Sub _lbl1600_Click(sender As System.Object, e As System.EventArgs) Handles _lbl1600.Click
        gestioneGeneraleClick(_lbl1600, mezzOre._1600)
    End Sub

    Private Sub _lbl1630_Click(sender As System.Object, e As System.EventArgs) Handles _lbl1630.Click
        gestioneGeneraleClick(_lbl1630, mezzOre._1630)
    End Sub

    Private Sub _lbl1700_Click(sender As System.Object, e As System.EventArgs) Handles _lbl1700.Click
        gestioneGeneraleClick(_lbl1700, mezzOre._1700)
    End Sub

    Private Sub _lbl1730_Click(sender As System.Object, e As System.EventArgs) Handles _lbl1730.Click
        gestioneGeneraleClick(_lbl1730, mezzOre._1730)
    End Sub

    Private Sub _lbl1800_Click(sender As System.Object, e As System.EventArgs) Handles _lbl1800.Click
        gestioneGeneraleClick(_lbl1800, mezzOre._1800)
    End Sub

    Private Sub _lbl1830_Click(sender As System.Object, e As System.EventArgs) Handles _lbl1830.Click
        gestioneGeneraleClick(_lbl1830, mezzOre._1830)
    End Sub

    Private Sub _lbl1900_Click(sender As System.Object, e As System.EventArgs) Handles _lbl1900.Click
        gestioneGeneraleClick(_lbl1900, mezzOre._1900)
    End Sub

    Private Sub _lbl1930_Click(sender As System.Object, e As System.EventArgs) Handles _lbl1930.Click
        gestioneGeneraleClick(_lbl1930, mezzOre._1930)
    End Sub

    Private Sub _lbl2000_Click(sender As System.Object, e As System.EventArgs) Handles _lbl2000.Click
        gestioneGeneraleClick(_lbl2000, mezzOre._2000)
    End Sub

    Private Sub _lbl2030_Click(sender As System.Object, e As System.EventArgs) Handles _lbl2030.Click
        gestioneGeneraleClick(_lbl2030, mezzOre._2030)
    End Sub

    Private Sub _lbl2100_Click(sender As System.Object, e As System.EventArgs) Handles _lbl2100.Click
        gestioneGeneraleClick(_lbl2100, mezzOre._2100)
    End Sub

    Private Sub _lbl2130_Click(sender As System.Object, e As System.EventArgs) Handles _lbl2130.Click
        gestioneGeneraleClick(_lbl2130, mezzOre._2130)
    End Sub

    Private Sub _lbl2200_Click(sender As System.Object, e As System.EventArgs) Handles _lbl2200.Click
        gestioneGeneraleClick(_lbl2200, mezzOre._2200)
    End Sub

    Private Sub _lbl2230_Click(sender As System.Object, e As System.EventArgs) Handles _lbl2230.Click
        gestioneGeneraleClick(_lbl2230, mezzOre._2230)
    End Sub

    Private Sub _lbl2300_Click(sender As System.Object, e As System.EventArgs) Handles _lbl2300.Click
        gestioneGeneraleClick(_lbl2300, mezzOre._2300)
    End Sub

    Private Sub _lbl2330_Click(sender As System.Object, e As System.EventArgs) Handles _lbl2330.Click
        gestioneGeneraleClick(_lbl2330, mezzOre._2330)
    End Sub

    Private Sub _lbl0000_Click(sender As System.Object, e As System.EventArgs) Handles _lbl0000.Click
        gestioneGeneraleClick(_lbl0000, mezzOre._0000)
    End Sub

    ''' <summary>
    ''' Applies the click rules to one slot and keeps the selection a single range. Occupata only
    ''' shows a message. Selezionata either clears a one-slot selection or trims the range so the
    ''' clicked slot becomes its end. Libera starts a selection, extends it forward or backward when
    ''' no Occupata slot lies between, or otherwise restarts it at the clicked slot.
    ''' </summary>
    Private Sub gestioneGeneraleClick(ByRef labelCliccata As Label, ByVal mezzora As mezzOre)
        Try
            ' Branching on the slot's current state, not on the label's colour.
            Select Case _matriceStatoLabel(mezzora)
                Case statoMezzOra.Occupata
                    VisualizzazioneMessaggi.MSG_INFO(IMPOSSIBILESELEZIONARE, True)
                Case statoMezzOra.Selezionata
                    ' Clicking the only selected slot clears the selection entirely.
                    If _mezzOraInizioSelezione = mezzora And _mezzOraFineSelezione = _mezzOraInizioSelezione Then
                        deselezionaIntervalloMatrice(mezzora, _mezzOraFineSelezione)
                        _mezzOraInizioSelezione = -1
                        _mezzOraFineSelezione = -1
                        aggiornaVariabiliInizioFineSelezione()
                    Else
                        ' Frees every slot after the clicked one and makes the clicked slot the
                        ' new end. Example: range 18 to 21, click 19 frees 20 and 21, leaving 18
                        ' to 19. Clicking the end slot, e.g. 47, runs an empty loop from 48 to 47
                        ' and changes nothing.
                        deselezionaIntervalloMatrice(mezzora + 1, _mezzOraFineSelezione)
                        _mezzOraFineSelezione = mezzora
                        aggiornaVariabiliInizioFineSelezione()
                    End If
                Case statoMezzOra.Libera
                    ' With no selection, the clicked slot becomes both start and end.
                    If _mezzOraInizioSelezione = -1 Then
                        _matriceStatoLabel(mezzora) = statoMezzOra.Selezionata
                        aggiornaColoreLabel(labelCliccata, _matriceStatoLabel(mezzora))
                        _mezzOraInizioSelezione = mezzora
                        _mezzOraFineSelezione = mezzora
                        aggiornaVariabiliInizioFineSelezione()
                    Else
                        ' A free slot after the start can only lie past the current end, so the
                        ' range grows forward from the start to the clicked slot.
                        If mezzora > _mezzOraInizioSelezione Then
                            ' Only the slots strictly between start and clicked are checked; the
                            ' clicked slot is Libera by this branch and the start is already
                            ' Selezionata.
                            If controllaIntervalloMatrice(_mezzOraInizioSelezione, mezzora) Then
                                selezionaIntervalloMatrice(_mezzOraInizioSelezione, mezzora)
                                _mezzOraFineSelezione = mezzora
                                aggiornaVariabiliInizioFineSelezione()
                            Else
                                ' An Occupata slot lies in between, so the old range is dropped
                                ' and a new one-slot range begins at the clicked slot.
                                annullaInteraSelezione()
                                _matriceStatoLabel(mezzora) = statoMezzOra.Selezionata
                                aggiornaColoreLabel(labelCliccata, _matriceStatoLabel(mezzora))
                                _mezzOraInizioSelezione = mezzora
                                _mezzOraFineSelezione = mezzora
                                aggiornaVariabiliInizioFineSelezione()
                            End If
                        Else
                            ' The clicked slot is before the start, so the range grows backward;
                            ' the end index stays as it was.
                            If controllaIntervalloMatrice(mezzora, _mezzOraInizioSelezione) Then
                                selezionaIntervalloMatrice(mezzora, _mezzOraInizioSelezione)
                                _mezzOraInizioSelezione = mezzora
                                aggiornaVariabiliInizioFineSelezione()
                            Else
                                ' Blocked backward extension restarts the selection at the clicked
                                ' slot, as in the forward case.
                                annullaInteraSelezione()
                                _matriceStatoLabel(mezzora) = statoMezzOra.Selezionata
                                aggiornaColoreLabel(labelCliccata, _matriceStatoLabel(mezzora))
                                _mezzOraInizioSelezione = mezzora
                                _mezzOraFineSelezione = mezzora
                                aggiornaVariabiliInizioFineSelezione()
                            End If
                        End If
                    End If
            End Select
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the selection from the dalle/alle properties. This path does not call
    ''' controllaIntervalloMatrice; free slots in the range become Selezionata and taken slots keep
    ''' their state.
    ''' </summary>
    Private Sub impostaSelezioneDaEsterno()
        Try
            ' Clears any existing marks first so the requested range replaces the current one
            ' instead of adding to it.
            annullaInteraSelezione()
            _mezzOraInizioSelezione = -1
            _mezzOraFineSelezione = -1
            ' Hours must be 0 to 23 and minutes 0 or 30 for both ends. If not, the indexes stay -1
            ' and the later update overwrites all four dalle/alle fields with -1.
            If _dalleOra > -1 And dalleOra < 24 And (_dalleMinuti = 30 Or dalleMinuti = 0) And _alleOra > -1 And alleOra < 24 And (_alleMinuti = 30 Or alleMinuti = 0) Then
                'Imposto mezz'ora di inizio
                _mezzOraInizioSelezione = getMezzOraFromOraAndMinuti(_dalleOra, _dalleMinuti)

                ' Minutes of 30 mean the range ends at alleOra:30, so the last slot is the one
                ' starting at alleOra:00. Example: alle 10:30 gives index 20, which covers 10:00
                ' to 10:30.
                If _alleMinuti = 30 Then
                    'Se i minuti impostati dall'esterno sono 30 allora l'ultima mezz'ora è senz'altro quella indicata nei parametri
                    _mezzOraFineSelezione = getMezzOraFromOraAndMinuti(_alleOra, 0)
                Else
                    ' alle 00:00 is read as midnight at the end of the day, so the last slot is
                    ' 23:30, index 47. Example: dalle 22:00 alle 0:00 selects 44 to 47.
                    If _alleOra = 0 Then
                        'Se i minuti impostati sono 0 allora posso considerare solo fino alla mezz'ora precendente sulla matrice alla stessa ora dell'esterno che punta alla mezz'ora di inizio quindi alle 00:00
                        _mezzOraFineSelezione = getMezzOraFromOraAndMinuti(23, 30)
                    Else
                        'Se i minuti sono a zero e l'ora non è orario inizio mattina allora punto alla mezz'ora precedente tramite impostazione di -1
                        _mezzOraFineSelezione = getMezzOraFromOraAndMinuti(_alleOra - 1, 30)
                    End If
                End If

                ' If the end index is below the start index, nothing is marked and both indexes
                ' are cleared to -1.
                If _mezzOraFineSelezione < _mezzOraInizioSelezione Then
                    ' Happens when alle equals dalle, e.g. dalle 9:00 alle 9:00 gives start 18 and
                    ' end 17, so no range is selected.
                    _mezzOraInizioSelezione = -1
                    _mezzOraFineSelezione = -1
                Else
                    ' Example: dalle 9:00 alle 11:00 selects 18 to 21, and the update below
                    ' reports back dalle 9:00 and alle 11:00.
                    selezionaIntervalloMatrice(_mezzOraInizioSelezione, _mezzOraFineSelezione)
                End If
            End If

            ' Runs on every path, so the fields always reflect what was actually selected and
            ' selectionChanged fires even for rejected input.
            aggiornaVariabiliInizioFineSelezione()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False when any slot strictly between inizio and fine is Occupata; the endpoints are
    ''' not checked. Adjacent slots, e.g. 18 and 19, give an empty loop and True.
    ''' </summary>
    Private Function controllaIntervalloMatrice(ByVal inizio As mezzOre, ByVal fine As mezzOre) As Boolean
        Try
            controllaIntervalloMatrice = True
            For scoriMezzore As mezzOre = inizio + 1 To fine - 1
                If _matriceStatoLabel(scoriMezzore) = statoMezzOra.Occupata Then
                    controllaIntervalloMatrice = False
                End If
            Next
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Function

    ''' <summary>
    ''' Marks inizio..fine inclusive. If inizio &gt; fine, nothing is marked. Taken slots keep their state.
    ''' </summary>
    Private Sub selezionaIntervalloMatrice(ByVal inizio As mezzOre, ByVal fine As mezzOre)
        Try
            For scorriMatrice As mezzOre = inizio To fine
                If _matriceStatoLabel(scorriMatrice) <> statoMezzOra.Occupata Then
                    _matriceStatoLabel(scorriMatrice) = statoMezzOra.Selezionata
                End If
            Next
            aggiornaColoreLabels()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Turns Selezionata slots in the inclusive range back to Libera and leaves Occupata slots as
    ''' they are. If inizio is above fine, as with 48 to 47, nothing changes.
    ''' </summary>
    Private Sub deselezionaIntervalloMatrice(ByVal inizio As mezzOre, ByVal fine As mezzOre)
        Try
            For scorriMatrice As mezzOre = inizio To fine
                If _matriceStatoLabel(scorriMatrice) = statoMezzOra.Selezionata Then
                    _matriceStatoLabel(scorriMatrice) = statoMezzOra.Libera
                End If
            Next
            ' Repaints all labels, not only those in the range.
            aggiornaColoreLabels()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Frees every selected slot of the day; it does not touch the start and end indexes, which
    ''' each caller resets itself.
    ''' </summary>
    Private Sub annullaInteraSelezione()
        Try
            deselezionaIntervalloMatrice(mezzOre._0030, mezzOre._0000)
            aggiornaColoreLabels()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Turns the indexes into clock times: dalle is the start of the first slot and alle the end of
    ''' the last, then raises selectionChanged. With index -1 every field becomes -1.
    ''' </summary>
    Private Sub aggiornaVariabiliInizioFineSelezione()
        Try
            ' Start index 18 gives dalleOra 9 and dalleMinuti 0.
            _dalleOra = getOreFromMezzOra(_mezzOraInizioSelezione)
            _dalleMinuti = getMinutiFromMezzOra(_mezzOraInizioSelezione)

            If getOreFromMezzOra(_mezzOraFineSelezione) = -1 Then
                _alleOra = -1
                _alleMinuti = -1
            Else
                ' A last slot at :30 ends on the next hour, wrapping 23:30 (index 47) to 0:00; a
                ' last slot at :00 ends at :30, e.g. index 20 (10:00) gives alle 10:30.
                If getMinutiFromMezzOra(_mezzOraFineSelezione) = 30 Then
                    If getOreFromMezzOra(_mezzOraFineSelezione) = 23 Then
                        _alleOra = 0
                    Else
                        _alleOra = getOreFromMezzOra(_mezzOraFineSelezione) + 1
                    End If
                    _alleMinuti = 0
                Else
                    _alleOra = getOreFromMezzOra(_mezzOraFineSelezione)
                    _alleMinuti = 30
                End If
            End If

            RaiseEvent selectionChanged(Me)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "Utility"

    ''' <summary>
    ''' Hour for a slot index, equal to the index divided by 2 with the remainder dropped: index 19
    ''' gives 9. Indexes outside 0 to 47, including -1, give -1.
    ''' </summary>
    Private Function getOreFromMezzOra(ByVal mzOra As Integer) As Integer
        Try
            Dim ritorno As Integer = -1

            Select Case mzOra
                Case 0, 1
                    ritorno = 0
                Case 2, 3
                    ritorno = 1
                Case 4, 5
                    ritorno = 2
                Case 6, 7
                    ritorno = 3
                Case 8, 9
                    ritorno = 4
                Case 10, 11
                    ritorno = 5
                Case 12, 13
                    ritorno = 6
                Case 14, 15
                    ritorno = 7
                Case 16, 17
                    ritorno = 8
                Case 18, 19
                    ritorno = 9
                Case 20, 21
                    ritorno = 10
                Case 22, 23
                    ritorno = 11
                Case 24, 25
                    ritorno = 12
                Case 26, 27
                    ritorno = 13
                Case 28, 29
                    ritorno = 14
                Case 30, 31
                    ritorno = 15
                Case 32, 33
                    ritorno = 16
                Case 34, 35
                    ritorno = 17
                Case 36, 37
                    ritorno = 18
                Case 38, 39
                    ritorno = 19
                Case 40, 41
                    ritorno = 20
                Case 42, 43
                    ritorno = 21
                Case 44, 45
                    ritorno = 22
                Case 46, 47
                    ritorno = 23
            End Select

            Return ritorno
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Function

    ''' <summary>
    ''' Minutes for a slot index: even indexes give 0, odd ones 30, e.g. 19 gives 30. Indexes
    ''' outside 0 to 47 give -1.
    ''' </summary>
    Private Function getMinutiFromMezzOra(ByVal mzOra As Integer) As Integer
        Try
            Dim ritorno As Integer = -1

            Select Case mzOra
                Case 0, 2, 4, 6, 8, 10, 12, 14, 16, 18, 20, 22, 24, 26, 28, 30, 32, 34, 36, 38, 40, 42, 44, 46
                    ritorno = 0
                Case 1, 3, 5, 7, 9, 11, 13, 15, 17, 19, 21, 23, 25, 27, 29, 31, 33, 35, 37, 39, 41, 43, 45, 47
                    ritorno = 30
            End Select

            Return ritorno
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Function

    ''' <summary>
    ''' Slot index for a time, computed as twice the hour plus 1 when minuti is 30: 9:30 gives 19.
    ''' Any minuti other than 30 counts as 0. An hour outside 0 to 23 gives -1, or 0 when minuti is
    ''' 30.
    ''' </summary>
    Private Function getMezzOraFromOraAndMinuti(ByVal ora As Integer, ByVal minuti As Integer) As Integer
        Try
            Dim ritorno As Integer = -1

            Select Case ora
                Case 0
                    ritorno = 0
                Case 1
                    ritorno = 2
                Case 2
                    ritorno = 4
                Case 3
                    ritorno = 6
                Case 4
                    ritorno = 8
                Case 5
                    ritorno = 10
                Case 6
                    ritorno = 12
                Case 7
                    ritorno = 14
                Case 8
                    ritorno = 16
                Case 9
                    ritorno = 18
                Case 10
                    ritorno = 20
                Case 11
                    ritorno = 22
                Case 12
                    ritorno = 24
                Case 13
                    ritorno = 26
                Case 14
                    ritorno = 28
                Case 15
                    ritorno = 30
                Case 16
                    ritorno = 32
                Case 17
                    ritorno = 34
                Case 18
                    ritorno = 36
                Case 19
                    ritorno = 38
                Case 20
                    ritorno = 40
                Case 21
                    ritorno = 42
                Case 22
                    ritorno = 44
                Case 23
                    ritorno = 46
            End Select

            If minuti = 30 Then
                ritorno = ritorno + 1
            End If

            Return ritorno
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Function

#End Region
End Class
