' Displays and edits one accessory booking: the quantity, the booking day as day/month, and an
' image. The layout comes from an XML configuration and is scaled to the current screen
' resolution. A timer keeps re-reading the resolution, and the ChangedScreenResolution handler
' redraws the layout when it fires. Clicking the control, its labels or its picture adds one to
' the quantity; the minus button subtracts one but never below zero. The date button opens
' MiniPlanningForm modally, and its beforeClose event hands back the edited booking; every change
' then raises structureChanged.
Imports ElriTor.CostantiSpiaggia
Imports ElriTor.CostantiRemoteServer.CostantiTavoli
Imports ElriTor.ImpostazioniSpiaggia

Public Class Accessorio

#Region "Costanti"

    ''' <summary>
    ''' RidisegnaForm leaves errCode at this value on success; any other value (it sets -1) makes
    ''' the caller show the general error message.
    ''' </summary>
    Private Const NESSUN_ERRORE As Integer = 0
    Private Const MSGPREFX As String = "9001"

#End Region

#Region "Variabili"

    ''' <summary>
    ''' Stays Nothing when the configuration file is absent; RidisegnaForm then throws and reports
    ''' errCode -1.
    ''' </summary>
    Private _handFileXml As ElriTor.SostitutoHandlerXml
    ''' <summary>
    ''' Declared WithEvents so the ChangedScreenResolution handler below is bound to it.
    ''' </summary>
    Friend WithEvents _schermo As ElriTor.Schermo
    Private _codiceImpegno As String = ""
    ''' <summary>
    ''' One ToolTip instance is shared by every control that ConfiguraControllo configures.
    ''' </summary>
    Private _toolTip As New ToolTip

#End Region

#Region "Proprietà"

    Public Property CodiceImpegno() As String
        Get
            Return _codiceImpegno
        End Get
        Set(ByVal value As String)
            _codiceImpegno = value
        End Set
    End Property

    Private _prenotazioneAccessorio As PrenotazioneAccessorio_Spiaggia
    ''' <summary>
    ''' Setting a booking pushes its values into the UI, e.g. quantity 3 on 5 March shows "3" and
    ''' "5/3".
    ''' </summary>
    Public Property PrenotazioneAccessorio() As PrenotazioneAccessorio_Spiaggia
        Get
            Return _prenotazioneAccessorio
        End Get
        Set(ByVal value As PrenotazioneAccessorio_Spiaggia)
            Try

                _prenotazioneAccessorio = value
                _lblQta.Text = _prenotazioneAccessorio.Quantita.ToString
                _lblData.Text = _prenotazioneAccessorio.GiornoPrenotazione.Day.ToString & "/" & _prenotazioneAccessorio.GiornoPrenotazione.Month.ToString
                Dim immagine As Image = Nothing
                ' The picture is loaded only when the image name is non-empty and the resolved
                ' path exists; otherwise the picture is cleared to Nothing.
                If Not _prenotazioneAccessorio.Immagine = "" Then
                    If System.IO.File.Exists(ElriTor.OLD_FUNCTION.MakePathForImage(_prenotazioneAccessorio.Immagine, _schermo.Schermo)) Then
                        immagine = Image.FromFile(ElriTor.OLD_FUNCTION.MakePathForImage(_prenotazioneAccessorio.Immagine, _schermo.Schermo))
                    End If
                End If
                ' The old image is disposed only after the new one is assigned, so the PictureBox
                ' never holds a disposed image and the old file's resources are released.
                Dim vecchiaImmagine As Image = _picAcc.Image
                _picAcc.Image = immagine
                If vecchiaImmagine IsNot Nothing Then vecchiaImmagine.Dispose()

            Catch ex As Exception
                ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
            End Try
        End Set
    End Property
#End Region

#Region "Sub & Function"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Try
            InitializeComponent()
            Dim errCode As Short = NESSUN_ERRORE
            _schermo = New ElriTor.Schermo
            'inserire qua lettura del file di configurazione
            If System.IO.File.Exists("..\..\Configs\Accessorio.xml") Then
                _handFileXml = New ElriTor.SostitutoHandlerXml("..\..\Configs\Accessorio.xml")
                ' Reads the current resolution before the layout so the scaling uses it.
                _schermo.getRisoluzioneSchermo()
                Call RidisegnaForm(errCode, _schermo.Schermo)
                Select Case errCode
                    Case NESSUN_ERRORE
                    Case Else
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni.ERROR_GENERAL, True)
                End Select
            End If
            ' A new control starts with today's date, shown as day/month.
            _prenotazioneAccessorio.GiornoPrenotazione = Now
            _lblData.Text = _prenotazioneAccessorio.GiornoPrenotazione.Day.ToString & "/" & _prenotazioneAccessorio.GiornoPrenotazione.Month.ToString
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try


    End Sub

    ''' <summary>
    ''' Reads x, y, width and height from the controllo element whose nome attribute matches and
    ''' scales each value with adattaPerRisoluzione. A missing or non-numeric value makes
    ''' Double.Parse throw, which reaches RidisegnaForm.
    ''' </summary>
    Private Sub ConfiguraControllo(ByVal controllo As Control, ByVal nome As String, ByVal immagine As String)
        Try
            Dim toolT As ToolTip = _toolTip
            controllo.Location = New Point(CInt(ElriTor.OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/x/text()")), _schermo.Schermo)), CInt(ElriTor.OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/y/text()")), _schermo.Schermo)))
            controllo.Size = New Size(CInt(ElriTor.OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/width/text()")), _schermo.Schermo)), CInt(ElriTor.OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/height/text()")), _schermo.Schermo)))
            ' An image entry is applied to a PictureBox; any other control is cast to Button, so
            ' image entries suit only those two kinds of control.
            If Not immagine.Equals("") Then
                If controllo.GetType.Equals(GetType(PictureBox)) Then
                    Dim vecchiaPic As Image = CType(controllo, PictureBox).Image
                    CType(controllo, PictureBox).Image = Image.FromFile(ElriTor.OLD_FUNCTION.MakePathForImage(immagine, Me._schermo.Schermo))
                    If vecchiaPic IsNot Nothing Then vecchiaPic.Dispose()
                Else
                    Dim vecchiaBn As Image = CType(controllo, Button).Image
                    CType(controllo, Button).Image = Image.FromFile(ElriTor.OLD_FUNCTION.MakePathForImage(immagine, Me._schermo.Schermo))
                    If vecchiaBn IsNot Nothing Then vecchiaBn.Dispose()
                End If
            End If
            ' This overwrites the control's Text with the XML text, which is why the resolution
            ' handler rewrites the quantity and date labels afterwards.
            controllo.Text = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/text/text()")
            toolT.SetToolTip(controllo, _handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/tooltip/text()"))
            ' The valid attribute is searched anywhere in the document, not only under
            ' parametri/controlli; CBool needs a value such as "True" or "False".
            controllo.Enabled = CBool(_handFileXml.GetValue("//controllo[@nome='" & nome & "']/@valid"))
        Catch exc As Exception
            ' Errors propagate to RidisegnaForm, which turns them into errCode.
            Throw exc
        End Try
    End Sub

    Private Sub RidisegnaForm(ByRef errCode As Short, ByVal resolution As ElriTor.Values.Risoluzione)
        Try
            ' Guards against the missing configuration file.
            If (IsNothing(_handFileXml)) Then
                Throw New Exception("Handler XML is nothing!!!")
            End If
            ' Each control gets its own image entry; an empty entry leaves its image unchanged.
            ConfiguraControllo(_lblQta, "_lblQta", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblQta']/image/text()"))
            ConfiguraControllo(_lblData, "_lblData", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblData']/image/text()"))
            ConfiguraControllo(_bnData, "_bnData", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnData']/image/text()"))
            ConfiguraControllo(_bnMeno, "_bnMeno", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnMeno']/image/text()"))
            ConfiguraControllo(_picAcc, "_picAcc", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_picAcc']/image/text()"))
        Catch exc As Exception
            ' Only traces the error; the caller decides whether to show a message by checking
            ' errCode.
            ElriTor.GestioneErrori.TraceErr(exc, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
    End Sub

#End Region

#Region "Evenmti SchermoDestro"

    ''' <summary>
    ''' Stores the new resolution, redoes the layout, then restores the booking texts that
    ''' ConfiguraControllo replaced.
    ''' </summary>
    Private Sub _schermo_ChangedScreenResolution(ByVal sender As Object, ByVal args As ElriTor.ChangedScreenResolutionEventArgs) Handles _schermo.ChangedScreenResolution
        Try
            Dim errCode As Short = NESSUN_ERRORE
            _schermo.Schermo = args.NewResolution
            Call RidisegnaForm(errCode, _schermo.Schermo)
            _lblQta.Text = _prenotazioneAccessorio.Quantita.ToString
            _lblData.Text = _prenotazioneAccessorio.GiornoPrenotazione.Day.ToString & "/" & _prenotazioneAccessorio.GiornoPrenotazione.Month.ToString
            Select Case errCode
                Case NESSUN_ERRORE
                Case Else
                    ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni.ERROR_GENERAL, True)
            End Select
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' On each tick _schermo re-reads the screen resolution; the relayout happens only in the
    ''' ChangedScreenResolution handler.
    ''' </summary>
    Private Sub orologio_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles orologio.Tick
        _schermo.getRisoluzioneSchermo()
    End Sub

#End Region

#Region "tasti di aumento e decremento quantita"

    ''' <summary>
    ''' Raised after every quantity or date change so the owner can react to the edited booking.
    ''' </summary>
    Public Event structureChanged(ByVal sender As Object)
    ''' <summary>
    ''' A click on the control background, either label or the picture adds one; there is no upper
    ''' limit.
    ''' </summary>
    Private Sub Aumento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click, _lblData.Click, _lblQta.Click, _picAcc.Click
        Try

            _prenotazioneAccessorio.Quantita += 1
            _lblQta.Text = _prenotazioneAccessorio.Quantita.ToString
            RaiseEvent structureChanged(Me)

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnMeno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnMeno.Click
        Try
            ' Floors the quantity at zero: at 0 it stays 0, but the label is refreshed and the
            ' event is still raised.
            If _prenotazioneAccessorio.Quantita > 0 Then
                _prenotazioneAccessorio.Quantita -= 1
            End If
            _lblQta.Text = _prenotazioneAccessorio.Quantita.ToString
            RaiseEvent structureChanged(Me)
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Friend WithEvents _frmMiniPlanning As MiniPlanningForm
    Private Sub _bnData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnData.Click
        Try

            ' The form gets the current booking and the commitment code; the result comes back
            ' only through beforeClose, not from ShowDialog.
            _frmMiniPlanning = New MiniPlanningForm(_prenotazioneAccessorio, _codiceImpegno)
            _frmMiniPlanning.ShowDialog()
            ' Disposed once the modal dialog returns; the field keeps the reference until the next
            ' click replaces it.
            _frmMiniPlanning.Dispose()
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _frmMiniPlanning_beforeClose(ByVal sender As Object, ByVal preAcc As PrenotazioneAccessorio_Spiaggia) Handles _frmMiniPlanning.beforeClose
        Try
            ' Replaces the whole booking with the form's version; only the date label is refreshed
            ' here.
            _prenotazioneAccessorio = preAcc
            _lblData.Text = (_prenotazioneAccessorio.GiornoPrenotazione.Day.ToString() & "/" & _prenotazioneAccessorio.GiornoPrenotazione.Month.ToString())
            RaiseEvent structureChanged(Me)
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

#End Region

End Class
