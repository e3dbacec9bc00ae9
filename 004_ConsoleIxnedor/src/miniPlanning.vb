' Shows a one-month day picker: 31 day boxes, the selected day coloured red, boxes 29 to 31 shown
' or hidden to fit the month, and the month name in a label. The position, size, image, caption,
' tooltip and enabled state of every box, of _panOps and of _lblMese come from miniPlanning.xml,
' scaled to the current screen resolution. _month and _day are the only date state. Every path
' that changes them (the Mese and Giorno properties, a click on a box, the month buttons) ends in
' aggiornaVisualizzazione, which redraws and raises dateChanged. A timer re-reads the resolution,
' and the ChangedScreenResolution handler lays out the controls again.
Imports ElriTor
Imports System.Data.SqlClient

Public Class miniPlanning

    Private Const MSGPREFX As String = "9004"
    ''' <summary>
    ''' The value RidisegnaForm's return code must still hold for a redraw to count as successful;
    ''' RidisegnaForm writes -1 on failure.
    ''' </summary>
    Private Const NESSUN_ERRORE As Integer = 0
    ''' <summary>
    ''' Reads the layout of each control through XPath queries keyed on the control's name; it must
    ''' exist before RidisegnaForm runs, which is why the constructor creates it first.
    ''' </summary>
    Private _handFileXml As SostitutoHandlerXml
    ''' <summary>
    ''' Declared WithEvents so that _schermo_ChangedScreenResolution is wired to it; its Schermo
    ''' value is the resolution that ConfiguraControllo scales every coordinate and image path to.
    ''' </summary>
    Friend WithEvents _schermo As Schermo
    'gestore tooltip unico per tutti i controlli
    Private _tips As New ToolTip

    ''' <summary>
    ''' Month and day start at today's date; the month buttons keep _month in 1..12, and the boxes
    ''' keep _day in 1..31.
    ''' </summary>
    Dim _month As Integer = Now.Month
    Dim _day As Integer = Now.Day
    Dim _conn As SqlConnection
    ''' <summary>
    ''' Raised at the end of every aggiornaVisualizzazione, including the one run by the
    ''' constructor; sender is this instance, so listeners can read Mese and Giorno from it.
    ''' </summary>
    Public Event dateChanged(ByVal sender As Object)

#Region "Properties"
    ''' <summary>
    ''' Setting the month keeps the current day, unlike the month buttons, which reset it to 1; the
    ''' value is not range-checked, and one outside 1..12 matches no case in
    ''' aggiornaVisualizzazione, so boxes 29 to 31 keep their previous visibility.
    ''' </summary>
    Public Property Mese As Integer
        Get
            Return _month
        End Get
        Set(value As Integer)
            _month = value
            aggiornaVisualizzazione()
        End Set
    End Property

    ''' <summary>
    ''' Setting the day redraws and raises dateChanged; a value outside 1..31 matches no case in
    ''' impostaColorePictureBox, so no box ends up red.
    ''' </summary>
    Public Property Giorno As Integer
        Get
            Return _day
        End Get
        Set(value As Integer)
            _day = value
            aggiornaVisualizzazione()
        End Set
    End Property
#End Region

#Region "Constructor"

    ''' <summary>
    ''' The order matters: the designer controls must exist before ConfiguraControllo sets them, the
    ''' XML handler and resolution must be ready before RidisegnaForm reads them, and layout comes
    ''' before the first date refresh.
    ''' </summary>
    Public Sub New()

        ' Any exception is traced and shown with MSG_ERR instead of being passed on, so the
        ' instance is still created even if its layout is incomplete.
        Try

            ' This call is required by the designer.
            InitializeComponent()

            'Default return value
            Dim intRetVal As Short = 0

            'Crea nuova istanza di gestore schermo
            _schermo = New Schermo()

            'Carica il file xml specifico per la form
            _handFileXml = New SostitutoHandlerXml("..\..\Configs\miniPlanning.xml")

            'Imposta la risoluzione in base alle impostazioni del S.O.
            _schermo.getRisoluzioneSchermo()

            'Ridisegna la pagina in base alla risoluzione dello schermo
            RidisegnaForm(intRetVal, _schermo.Schermo)

            'Eventuale errore del ridisegno
            If intRetVal <> NESSUN_ERRORE Then

                ' Layout failures are already traced inside RidisegnaForm, so only the general
                ' error message is shown here.
                Call VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)

            End If

            'Aggiorna la visualizzazione del mese e del giorno
            aggiornaVisualizzazione()

        Catch Exc As Exception

            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(Exc, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

#End Region

#Region "Sub/Function"
    Private Sub ConfiguraControllo(ByVal controllo As Control, ByVal nome As String, ByVal immagine As String)

        Try

            'gestore tooltip: si usa quello della classe

            'posizione controllo
            controllo.Location = New Point(CInt(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" + nome + "']/x/text()")), _schermo.Schermo)), CInt(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" + nome + "']/y/text()")), _schermo.Schermo)))

            'grandezza controllo
            controllo.Size = New Size(CInt(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" + nome + "']/width/text()")), _schermo.Schermo)), CInt(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" + nome + "']/height/text()")), _schermo.Schermo)))

            'immagine di sfondo
            If Not immagine.Equals("") Then
                ' The old image is kept aside and disposed only after the new one is assigned, so
                ' the box never shows a disposed image; disposing also releases the file that
                ' Image.FromFile keeps open.
                Dim vecchiaImmagine As Image = CType(controllo, PictureBox).Image
                ' This cast is only valid for a PictureBox, so a non-empty image entry is allowed
                ' only for controls of that type; any other control throws here.
                CType(controllo, PictureBox).Image = Image.FromFile(OLD_FUNCTION.MakePathForImage(immagine, _schermo.Schermo))
                If vecchiaImmagine IsNot Nothing Then vecchiaImmagine.Dispose()
            End If

            'Caption controllo
            controllo.Text = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='" + nome + "']/text/text()")

            'Tooltip controllo
            _tips.SetToolTip(controllo, _handFileXml.GetValue("//parametri/controlli/controllo[@nome='" + nome + "']/tooltip/text()"))

            'abilitato?
            controllo.Enabled = CBool(_handFileXml.GetValue("//controllo[@nome='" + nome + "']/@valid"))


        Catch ex As Exception
            ' Passes the failure up to RidisegnaForm, whose catch turns it into errCode -1.
            Throw ex
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Ridisegna la form
    ''' </summary>
    ''' <param name="errCode">Return code</param>
    ''' -----------------------------------------------------------------------------
    Private Sub RidisegnaForm(ByRef errCode As Short, ByVal resolution As Values.Risoluzione)

        ' Controls are configured one after another; the first exception stops the sequence, so
        ' the controls before it have the new layout and those after it keep the old one.
        Try

            'Definizione controlli

            ConfiguraControllo(Me._pb01, "_pb01", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb01']/image/text()"))
            ConfiguraControllo(Me._pb02, "_pb02", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb02']/image/text()"))
            ConfiguraControllo(Me._pb03, "_pb03", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb03']/image/text()"))
            ConfiguraControllo(Me._pb04, "_pb04", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb04']/image/text()"))
            ConfiguraControllo(Me._pb05, "_pb05", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb05']/image/text()"))
            ConfiguraControllo(Me._pb06, "_pb06", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb06']/image/text()"))
            ConfiguraControllo(Me._pb07, "_pb07", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb07']/image/text()"))
            ConfiguraControllo(Me._pb08, "_pb08", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb08']/image/text()"))
            ConfiguraControllo(Me._pb09, "_pb09", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb09']/image/text()"))
            ConfiguraControllo(Me._pb10, "_pb10", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb10']/image/text()"))
            ConfiguraControllo(Me._pb11, "_pb11", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb11']/image/text()"))
            ConfiguraControllo(Me._pb12, "_pb12", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb12']/image/text()"))
            ConfiguraControllo(Me._pb13, "_pb13", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb13']/image/text()"))
            ConfiguraControllo(Me._pb14, "_pb14", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb14']/image/text()"))
            ConfiguraControllo(Me._pb15, "_pb15", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb15']/image/text()"))
            ConfiguraControllo(Me._pb16, "_pb16", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb16']/image/text()"))
            ConfiguraControllo(Me._pb17, "_pb17", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb17']/image/text()"))
            ConfiguraControllo(Me._pb18, "_pb18", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb18']/image/text()"))
            ConfiguraControllo(Me._pb19, "_pb19", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb19']/image/text()"))
            ConfiguraControllo(Me._pb20, "_pb20", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb20']/image/text()"))
            ConfiguraControllo(Me._pb21, "_pb21", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb21']/image/text()"))
            ConfiguraControllo(Me._pb22, "_pb22", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb22']/image/text()"))
            ConfiguraControllo(Me._pb23, "_pb23", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb23']/image/text()"))
            ConfiguraControllo(Me._pb24, "_pb24", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb24']/image/text()"))
            ConfiguraControllo(Me._pb25, "_pb25", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb25']/image/text()"))
            ConfiguraControllo(Me._pb26, "_pb26", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb26']/image/text()"))
            ConfiguraControllo(Me._pb27, "_pb27", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb27']/image/text()"))
            ConfiguraControllo(Me._pb28, "_pb28", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb28']/image/text()"))
            ConfiguraControllo(Me._pb29, "_pb29", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb29']/image/text()"))
            ConfiguraControllo(Me._pb30, "_pb30", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb30']/image/text()"))
            ConfiguraControllo(Me._pb31, "_pb31", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pb31']/image/text()"))
            ' _panOps and _lblMese go through the same routine as the day boxes, so their XML
            ' image entries must be empty, or the PictureBox cast in ConfiguraControllo aborts the
            ' redraw at this point.
            ConfiguraControllo(Me._panOps, "_panOps", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_panOps']/image/text()"))
            ConfiguraControllo(Me._lblMese, "_lblMese", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblMese']/image/text()"))


        Catch ex As Exception

            ' The error is only traced here; showing it is left to the caller, which checks
            ' errCode.
            Call GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)

            ' Success never writes errCode, so callers must set it to NESSUN_ERRORE before the
            ' call, as both callers in this class do.
            errCode = -1

        End Try

    End Sub

#End Region

#Region "Events"

    ''' <summary>
    ''' Stores the new resolution before redrawing, because ConfiguraControllo reads
    ''' _schermo.Schermo rather than the value passed to RidisegnaForm.
    ''' </summary>
    Private Sub _schermo_ChangedScreenResolution(ByVal sender As Object, ByVal args As ChangedScreenResolutionEventArgs) Handles _schermo.ChangedScreenResolution

        Try

            'Default return value
            Dim intRetVal As Short = 0

            'Cambio della risoluzione dello schermo
            _schermo.Schermo = args.NewResolution

            'Ridisegna la pagine in base alla risoluzione dello schermo
            RidisegnaForm(intRetVal, _schermo.Schermo)

            'Eventuale errore del ridisegno
            If intRetVal <> NESSUN_ERRORE Then

                Call VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)

            End If

        Catch Exc As Exception

            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(Exc, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Each tick only asks Schermo to read the resolution again; the layout is redone only in
    ''' _schermo_ChangedScreenResolution.
    ''' </summary>
    Private Sub orologio_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles orologio.Tick

        'Verifica ogni tot(90ms) della resolution
        _schermo.getRisoluzioneSchermo()

    End Sub

    ''' <summary>
    ''' _tips is created by this class and is not in the designer's component container, so it is
    ''' released here when the instance is disposed.
    ''' </summary>
    Private Sub miniPlanning_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        'rilascia il gestore tooltip
        _tips.Dispose()

    End Sub

#End Region

    ''' <summary>
    ''' Highlights the day, sets the visibility of boxes 29 to 31 for _month, and writes the month
    ''' name, then raises dateChanged. The name comes from the zero-based Values.Mesi enum, hence
    ''' _month - 1: March (3) becomes enum value 2. The day is not clamped to the month's length:
    ''' day 31 with month 4 colours _pb31, which is then hidden, so no visible box is red.
    ''' </summary>
    Private Sub aggiornaVisualizzazione()

        Try

            impostaColorePictureBox(_day)

            ' Only boxes 29 to 31 ever change visibility, because every month has at least 28
            ' days.
            Select Case _month
                Case 1, 3, 5, 7, 8, 10, 12
                    _pb29.Visible = True
                    _pb30.Visible = True
                    _pb31.Visible = True

                ' 30-day months: April, June, September and November hide only box 31.
                Case 4, 6, 9, 11
                    _pb29.Visible = True
                    _pb30.Visible = True
                    _pb31.Visible = False

                Case 2

                    ' No year is stored, so February uses the current system year: a year
                    ' divisible by 4 but not by 100, or divisible by 400, shows box 29; any other
                    ' year shows only 28 boxes.
                    If (System.Globalization.CultureInfo.InvariantCulture.Calendar.IsLeapYear(Now.Year)) Then 'anno bisestile
                        _pb29.Visible = True
                        _pb30.Visible = False
                        _pb31.Visible = False

                    Else
                        _pb29.Visible = False
                        _pb30.Visible = False
                        _pb31.Visible = False
                    End If

            End Select

            'visualizzazione mese
            _lblMese.Text = CType(_month - 1, Values.Mesi).ToString()

            'notifica il cambio della data
            RaiseEvent dateChanged(Me)

        Catch Exc As Exception

            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(Exc, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Clears all 31 boxes to transparent, then colours only the box for giorno red; giorno 15
    ''' leaves only _pb15 red, and 0 or 32 leaves none.
    ''' </summary>
    Private Sub impostaColorePictureBox(ByVal giorno As Integer)

        Try

            REM imposta i colori
            Dim colorTrasp As Color = Color.Transparent
            Dim colorGiornoAtt As Color = Color.Red

            'reimposta i colori dei riquadri per azzerare la situazione
            With Me
                ' Without this reset the previously selected box would stay red, because each call
                ' colours only one box.
                ._pb01.BackColor = colorTrasp
                ._pb02.BackColor = colorTrasp
                ._pb03.BackColor = colorTrasp
                ._pb04.BackColor = colorTrasp
                ._pb05.BackColor = colorTrasp
                ._pb06.BackColor = colorTrasp
                ._pb07.BackColor = colorTrasp
                ._pb08.BackColor = colorTrasp
                ._pb09.BackColor = colorTrasp
                ._pb10.BackColor = colorTrasp
                ._pb11.BackColor = colorTrasp
                ._pb12.BackColor = colorTrasp
                ._pb13.BackColor = colorTrasp
                ._pb14.BackColor = colorTrasp
                ._pb15.BackColor = colorTrasp
                ._pb16.BackColor = colorTrasp
                ._pb17.BackColor = colorTrasp
                ._pb18.BackColor = colorTrasp
                ._pb19.BackColor = colorTrasp
                ._pb20.BackColor = colorTrasp
                ._pb21.BackColor = colorTrasp
                ._pb22.BackColor = colorTrasp
                ._pb23.BackColor = colorTrasp
                ._pb24.BackColor = colorTrasp
                ._pb25.BackColor = colorTrasp
                ._pb26.BackColor = colorTrasp
                ._pb27.BackColor = colorTrasp
                ._pb28.BackColor = colorTrasp
                ._pb29.BackColor = colorTrasp
                ._pb30.BackColor = colorTrasp
                ._pb31.BackColor = colorTrasp
            End With

            ' Each case number equals the two-digit suffix of the box it colours, the same mapping
            ' the click handler uses in reverse.
            Select Case giorno
                Case 1

                    REM imposta il primo riquadro a rosso
                    Me._pb01.BackColor = colorGiornoAtt

                Case 2

                    REM imposta il secondo riquadro a rosso
                    Me._pb02.BackColor = colorGiornoAtt

                Case 3

                    REM imposta il terzo riquadro a rosso
                    Me._pb03.BackColor = colorGiornoAtt

                Case 4

                    REM imposta il quarto riquadro a rosso
                    Me._pb04.BackColor = colorGiornoAtt

                Case 5

                    REM imposta il quinto riquadro a rosso
                    Me._pb05.BackColor = colorGiornoAtt

                Case 6

                    REM imposta il sesto riquadro a rosso
                    Me._pb06.BackColor = colorGiornoAtt

                Case 7

                    REM imposta il settimo riquadro a rosso
                    Me._pb07.BackColor = colorGiornoAtt

                Case 8

                    REM imposta l'ottavo riquadro a rosso
                    Me._pb08.BackColor = colorGiornoAtt

                Case 9

                    REM imposta il nono riquadro a rosso
                    Me._pb09.BackColor = colorGiornoAtt

                Case 10

                    REM imposta il decimo riquadro a rosso
                    Me._pb10.BackColor = colorGiornoAtt

                Case 11

                    REM imposta l'undicessimo riquadro a rosso
                    Me._pb11.BackColor = colorGiornoAtt

                Case 12

                    REM imposta il dodicessimo riquadro a rosso
                    Me._pb12.BackColor = colorGiornoAtt

                Case 13

                    REM imposta il tredicessimo riquadro a rosso
                    Me._pb13.BackColor = colorGiornoAtt

                Case 14

                    REM imposta il quattordicessimo riquadro a rosso
                    Me._pb14.BackColor = colorGiornoAtt

                Case 15

                    REM imposta il quindicessimo riquadro a rosso
                    Me._pb15.BackColor = colorGiornoAtt

                Case 16

                    REM imposta il sedicessimo riquadro a rosso
                    Me._pb16.BackColor = colorGiornoAtt

                Case 17

                    REM imposta il diciasettessimo riquadro a rosso
                    Me._pb17.BackColor = colorGiornoAtt

                Case 18

                    REM imposta il diciottessimo riquadro a rosso
                    Me._pb18.BackColor = colorGiornoAtt

                Case 19

                    REM imposta il diciannovessimo riquadro a rosso
                    Me._pb19.BackColor = colorGiornoAtt

                Case 20

                    REM imposta il Ventesimo riquadro a rosso
                    Me._pb20.BackColor = colorGiornoAtt

                Case 21

                    REM imposta il Ventunesimo riquadro a rosso
                    Me._pb21.BackColor = colorGiornoAtt

                Case 22

                    REM imposta il Ventiduesimo riquadro a rosso
                    Me._pb22.BackColor = colorGiornoAtt

                Case 23

                    REM imposta il Ventitreesimo riquadro a rosso
                    Me._pb23.BackColor = colorGiornoAtt

                Case 24

                    REM imposta il Ventiquattresimo riquadro a rosso
                    Me._pb24.BackColor = colorGiornoAtt

                Case 25

                    REM imposta il Venticiquesimo riquadro a rosso
                    Me._pb25.BackColor = colorGiornoAtt

                Case 26

                    REM imposta il Ventiseiesimo riquadro a rosso
                    Me._pb26.BackColor = colorGiornoAtt

                Case 27

                    REM imposta il Ventisettesimo riquadro a rosso
                    Me._pb27.BackColor = colorGiornoAtt

                Case 28

                    REM imposta il Ventottesimo riquadro a rosso
                    Me._pb28.BackColor = colorGiornoAtt

                Case 29

                    REM imposta il Ventinovesimo riquadro a rosso
                    Me._pb29.BackColor = colorGiornoAtt

                Case 30

                    REM imposta il Trentesimo riquadro a rosso
                    Me._pb30.BackColor = colorGiornoAtt

                Case 31

                    REM imposta il Trentunesimo riquadro a rosso
                    Me._pb31.BackColor = colorGiornoAtt

            End Select

        Catch Exc As Exception

            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(Exc, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' One handler serves all 31 boxes; the clicked day comes from the sender's name rather than a
    ''' lookup table, so box names must keep the _pbNN pattern.
    ''' </summary>
    Private Sub _pictureBoxGiorno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pb01.Click, _pb02.Click, _pb03.Click, _pb04.Click, _pb05.Click, _pb06.Click, _pb07.Click, _pb08.Click, _pb09.Click, _pb10.Click, _pb11.Click, _pb12.Click, _pb13.Click, _pb14.Click, _pb15.Click, _pb16.Click, _pb17.Click, _pb18.Click, _pb19.Click, _pb20.Click, _pb21.Click, _pb22.Click, _pb23.Click, _pb24.Click, _pb25.Click, _pb26.Click, _pb27.Click, _pb28.Click, _pb29.Click, _pb30.Click, _pb31.Click

        Try

            ' Mid is 1-based, so it starts at the fourth character: "_pb07" gives "07", and CInt
            ' turns that into 7.
            Dim giorno As Integer = CInt(Mid((CType(sender, PictureBox)).Name, 4))
            impostaData(giorno)

        Catch Exc As Exception

            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(Exc, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Writes the field directly rather than going through Giorno, with the same result: a refresh
    ''' and a dateChanged event.
    ''' </summary>
    Private Sub impostaData(ByVal giorno As Integer)

        Try

            _day = giorno
            aggiornaVisualizzazione()

        Catch Exc As Exception

            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(Exc, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' January wraps to December without any year change, and the day resets to 1 so that a day
    ''' which may not exist in the new month (31 when moving to November) is not carried over.
    ''' </summary>
    Private Sub _bnPrevMonth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnPrevMonth.Click

        Try

            If (_month = 1) Then

                _month = 12

            Else

                _month -= 1
            End If

            _day = 1
            aggiornaVisualizzazione()

        Catch Exc As Exception

            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(Exc, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' December wraps to January, again without a year change, and the day resets to 1 for the same
    ''' reason as in the previous-month handler.
    ''' </summary>
    Private Sub _bnNextMonth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnNextMonth.Click

        Try

            If (_month = 12) Then

                _month = 1

            Else

                _month += 1
            End If

            _day = 1
            aggiornaVisualizzazione()

        Catch Exc As Exception

            Call VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(Exc, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

End Class
