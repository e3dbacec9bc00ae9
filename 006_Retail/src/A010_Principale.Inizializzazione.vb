' Builds the main form at startup: it lays out the child panels on a fixed 1024x768 grid, creates
' the rescaling helper, loads images and opens the optional readers, then composes the title text
' and shows the sales panel. Several steps depend on the ones before them. Images are loaded only
' after the rescaling helper exists, and the title is shown before the dynamic panel is switched.
' Reader failures are reported or traced, and startup carries on. Any other exception shows an
' error and ends the application.
#Region "Imports"
Imports ElriTor
Imports LibreriaRegistratori
Imports ConsoleIxnedor
Imports RetailTouch
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Configuration
Imports System.Threading.Thread
Imports System.Net.WebRequestMethods
#End Region
Partial Public Class A010_Principale
    Inherits System.Windows.Forms.Form

    'DEVICE AZZURRA


#Region "Dichiarazioni"
    ''' <summary>
    ''' Composed once in the constructor, then shown both in the title-bar label and as the form
    ''' caption.
    ''' </summary>
    Dim _stringaTitolo As String = "" 'stringa globale che contiene titolo della form
    ''' <summary>
    ''' Starts as DISATTIVO and is moved to VENDITA by the constructor through
    ''' ImpostaPannelloDinamico.
    ''' </summary>
    Public _statoPannelloDinamico As StatiPanDin = StatiPanDin.DISATTIVO 'variabile globale che tiene traccia del pannello in visualizzazione
    ''' <summary>
    ''' VB bounds are inclusive, so this holds 30 by 14 flags, indexed 0 to 29 and 0 to 13.
    ''' </summary>
    Dim _statoPulsanti(29, 13) As Boolean
    Dim _tempoRimanente As Long = 0
    ''' <summary>
    ''' Being a field initializer, this reader is created before the constructor body runs, from the
    ''' global scan interval and enable flag; WithEvents lets Handles clauses bind to its events.
    ''' </summary>
    Private WithEvents HIDClass As New LibreriaRegistratori.DISPOSITIVO_HIDCardsReader(_VG_HIDCARDREADER_TIMESCAN, _VG_HIDCARDREADER_ATTIVO)
    ''' <summary>
    ''' Captured when the form instance is created, with the time part set to midnight.
    ''' </summary>
    Dim _data As Date = Now.Date

    Private _ricercaMODE As Integer = 0 '0 - solo emessi, 1 - storico (vedi form A014_RicercaScontrini), 2 - pagamenti SPV
    Private _IDMenuFromRicerca As String = ""

    Private _timer_occupato As Boolean = False
#End Region
#Region "Inizializzazione"
    Public Sub New()
        Try
            InitializeComponent()

            'setta font form
            Font = New Font(Font.FontFamily, 8.25, Font.Style)

            'set ridimensionaento pannelli
            A013_Touch1.Location = New Point(0, 108)
            ' A013, A017 and A018 all take the same left half (x 0, y 108, 512 by 580); A012 and
            ' A016 share the right half starting at x 512.
            A013_Touch1.Width = 512
            A013_Touch1.Height = 580
            'A012_Scontrino
            A012_Scontrino1.Location = New Point(512, 108)
            A012_Scontrino1.Width = 512
            A012_Scontrino1.Height = 580
            'A016_EdicolaBoundleTouch
            A016_EdicolaBoundleTouch1.Location = New Point(512, 108)
            A016_EdicolaBoundleTouch1.Width = 512
            A016_EdicolaBoundleTouch1.Height = 580
            'A017_VenditaLibera
            A017_VenditaLibera1.Location = New Point(0, 108)
            A017_VenditaLibera1.Width = 512
            A017_VenditaLibera1.Height = 580

            'A018_SplitScontrino
            A018_SplitScontrino1.Location = New Point(0, 108)
            A018_SplitScontrino1.Width = 512
            A018_SplitScontrino1.Height = 580

            ' The map panel covers the full 1024 width from y 28; 28 plus 740 reaches the 768
            ' design height.
            A180_MapTouch1.Location = New Point(0, 28)
            A180_MapTouch1.Width = 1024
            A180_MapTouch1.Height = 740

            'CONSOLE IXNEDOR
            _consoleIxnedor.Location = New Point(190, 30)
            _consoleIxnedor.Width = 807
            _consoleIxnedor.Height = 227
            _consoleIxnedor.DataVisualizzata = Now.Date

            'controllo mappa ixnedor
            _mappaIxnedor.Location = New Point(172, 246)
            _mappaIxnedor.Width = 925
            _mappaIxnedor.Height = 440

            '*************************************
            '**ridimensiona form 
            '*************************************
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, 0, 0, 0, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, -1, -1)

            ' Runs after the rescaling helper has been created.
            CaricaImmagini()

            ''LETTORE IMPRONTE BIOMETRICHE
            'apertura device
            Select Case instanziaClasseImpronteBiometriche()
                ' Both -1 and 0 pass silently; only other return codes are traced, and startup is
                ' not stopped.
                Case -1 'ADFS NON PRESENTE
                Case 0  'ADFS CONNESSO  01/04/2009
                Case Else
                    TraceMsg(_VG_errRoot, "Attivazione lettore impronte non riuscita", "", False)
            End Select

            ''AZZURRA READER
            If _VG_AZZURRAREADER_ATTIVO Then
                ' Only a positive id returned for device 1 leads to opening the reader.
                Dim id As Integer = Me.getIfDispositivoIsPresent(1)
                'apertura device
                If id > 0 Then
                    Try
                        ' A failure in this constructor shows an information message, and the rest
                        ' of startup still runs.
                        _AZZURRA_Device = New DISPOSITIVO_GQ8CardsReader(id, _VG_AZZURRAREADER_TIMESCAN, True)

                    Catch ex As Exception
                        MSG_INFO("Connessione Azzurra Reader non riuscita.", True)
                    End Try
                Else
                    ' With no device found, any earlier instance is disposed and the reference is
                    ' cleared.
                    If Not IsNothing(_AZZURRA_Device) Then
                        _AZZURRA_Device.Dispose()
                        _AZZURRA_Device = Nothing
                    End If
                End If
            End If

            'costruisce titolo e lo visualizza
            Dim stringaTitolo As String = ""

            ' With caption "X" and versione "1.0", the title begins "X Ver. [1.0] ".
            stringaTitolo = ConfigurationManager.AppSettings("caption") + " " + "Ver. [" + ConfigurationManager.AppSettings("versione") + "] "

            ' Stays "?" for NONE and for any value not listed below.
            Dim stringaVersione As String = "?"

            Select Case GUARDIAN._Versione
                Case GUARDIAN.Versioni.STANDARD
                    stringaVersione = "Standard"
                Case GUARDIAN.Versioni.PROFESSIONAL
                    stringaVersione = "Professional"
                Case GUARDIAN.Versioni.ENTERPRISE
                    stringaVersione = "Enterprise"
                Case GUARDIAN.Versioni.DEMO
                    stringaVersione = "Demo"
                Case GUARDIAN.Versioni.NOT_FOR_RESALE
                    stringaVersione = "Not For Resale"
                Case GUARDIAN.Versioni.NONE
            End Select

            stringaTitolo += "Ed. " + stringaVersione + _
                "   " + "Tel. 012.345.67.89"

            _stringaTitolo = stringaTitolo
            _lblBarraTitolo.Text = _stringaTitolo
            Me.Text = _stringaTitolo

            ImpostaPannelloDinamico(StatiPanDin.VENDITA)

            'gestione visualizzazione pulsante TEST
            _btnTEST.Visible = (_VG_errMode <> 0)


            'setta stato timer fatturazione automatica
            If _VG_ATTIVA_TIMER_FATTURAZIONE_AUTOMATICA Then
                ' The automatic invoicing timer follows the global flag directly.
                _timerFatturazione.Enabled = True
            Else
                _timerFatturazione.Enabled = False
            End If


        Catch ex As Exception
            ' Any exception during construction is traced and shown, then the application exits;
            ' End stops the process straight away.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Application.Exit()
            End
        End Try

    End Sub
#End Region

End Class
