' Lays out a Windows Forms window from an XML configuration file, scaling each control's position
' and size to the current screen resolution. It also sets each control's image, tooltip and, on
' the first layout only, its enabled state. The main constructor creates the XML handler, data set
' and screen object, then in order runs InitializeComponent, Init, reads the screen resolution and
' runs RidisegnaForm. After that it loads captions through _DG and attaches the form to its MDI
' container. The modality constructor chains to it and then enables the buttons for the requested
' operation. A screen-resolution change event re-runs the same layout, and helpers report failure
' by setting a ByRef error code to -1 that their caller turns into a message.
Imports ConsoleIxnedor
Imports ElriTor

Partial Public Class SpiaggiaPrenotazioni
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region "Private Declarations"

    Private _clearTextBeforeWrite As Boolean = True
    Private _firstIndexElement As Integer = 0
    Private _elementNumber As Integer = 0
    ''' <summary>
    ''' One ToolTip is shared by every control, so a redraw replaces each control's tooltip text on
    ''' this same instance instead of creating new ToolTip objects.
    ''' </summary>
    Private _toolTip As New System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Stays False until the constructor's first RidisegnaForm call returns, and is set to True
    ''' even when that call reported an error; ConfiguraControllo reads it to apply the XML enabled
    ''' state only once.
    ''' </summary>
    Private _formDisegnato As Boolean = False

#End Region

#Region "Private Methods"

    'Pulizia variabili
    Private Sub CleanGC(ByRef perrCode As Short)
        ' perrCode is written only when an exception is caught, so the caller must set it to 0
        ' beforehand to tell success from failure.
        Try
            GC.Collect()
            GC.WaitForPendingFinalizers()
        Catch ex As Exception
            perrCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' startObject is typed Object, so Focus is called late-bound and any object passed in must
    ''' expose a Focus method at run time.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, _
                        Optional ByVal clean As Boolean = True)

        ' With clean = False nothing is emptied and only the focus moves; with True the two combo
        ' texts are blanked before ClearInput sweeps the rest of the form.
        If clean = True Then
            _cmbComune.Text = ""
            _cmbConvenzione.Text = ""
            ClearInput(Me)
        End If

        startObject.Focus()

    End Sub

    'Modifica form
    Private Sub SetForms(ByVal caller As Form, ByVal fcontainer As Form)
        ' The caller is always stored, but the form becomes an MDI child and is shown only when a
        ' container is given; with Nothing it stays hidden here.
        Try
            Me._formCaller = caller
            Me._mdiContainer = fcontainer

            If IsNothing(Me._mdiContainer) = False Then
                Me.MdiParent = Me._mdiContainer
                Me.Visible = True
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    'Cambio risoluzione delle immagini dei controlli
    Private Sub ConfiguraControllo(ByVal controllo As Control, ByVal nome As String, ByVal immagine As String)
        ' A local alias for the shared tooltip; SetToolTip below works on the field's instance.
        Dim i As System.Windows.Forms.ToolTip = _toolTip

        ' Each coordinate is read from the control's node, matched by its nome attribute, parsed
        ' as Double with the current culture's number format, then scaled by adattaPerRisoluzione
        ' for the stored resolution. A value Double.Parse cannot read throws, which ends the whole
        ' redraw in RidisegnaForm's Catch.
        controllo.Location = New System.Drawing.Point(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/x/text()")), _schermo.Schermo), _
            adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/y/text()")), _schermo.Schermo))
        controllo.Size = New System.Drawing.Size(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/width/text()")), _schermo.Schermo), adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/height/text()")), _schermo.Schermo))
        ' An empty image path leaves the control's current image in place.
        If immagine.Equals("") = False Then
            ' The check is on the exact type, so any control given an image that is not exactly a
            ' PictureBox is cast to Button; image entries may only name PictureBox or Button
            ' controls.
            If controllo.GetType.Equals(GetType(PictureBox)) Then
                ' The old image is kept and disposed only after the new one is assigned, so the
                ' control never holds a disposed image and the previous file's handle is released.
                Dim vecchiaPb As System.Drawing.Image = DirectCast(controllo, PictureBox).Image
                DirectCast(controllo, PictureBox).Image = System.Drawing.Image.FromFile(MakePathForImage(immagine, _schermo.Schermo))
                If vecchiaPb IsNot Nothing Then vecchiaPb.Dispose()
            Else
                Dim vecchiaBn As System.Drawing.Image = DirectCast(controllo, Button).Image
                DirectCast(controllo, Button).Image = System.Drawing.Image.FromFile(MakePathForImage(immagine, _schermo.Schermo))
                If vecchiaBn IsNot Nothing Then vecchiaBn.Dispose()
            End If
        End If
        i.SetToolTip(controllo, _handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/tooltip/text()"))
        ' The enabled state comes from the XML @valid attribute, searched anywhere in the document
        ' rather than under parametri/controlli, on the first layout only, so a resolution change
        ' keeps whatever the modality constructor enabled.
        ' CBool needs "True", "False" or a number here, or it throws.
        If Not _formDisegnato Then controllo.Enabled = CBool(_handFileXml.GetValue("//controllo[@nome='" & nome & "']/@valid"))
    End Sub

    'Ridisegno della maschera
    Private Sub RidisegnaForm(ByRef errCode As Short, ByVal resolution As Values.Risoluzione)
        Try
            ' The form is resized from the visuali node before CenterToScreen, so centring uses
            ' the new size.
            Me.Size = New System.Drawing.Size(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/visuali[@nome='SpiaggiaPrenotazioni']/width/text()")), _schermo.Schermo), adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/visuali[@nome='SpiaggiaPrenotazioni']/height/text()")), _schermo.Schermo))
            Me.CenterToScreen()

            ' Layout is suspended across all control updates; the inner Finally resumes it even
            ' when one control throws, and the outer Catch then reports the failure.
            Me.SuspendLayout()
            Try

            ' Controls are configured in this order and each name must match an XML nome. The
            ' first exception stops the remaining calls, so later controls keep their previous
            ' bounds and images.
            ConfiguraControllo(Me._ctrlScroll, "_ctrlScroll", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_ctrlScroll']/image/text()"))
            ConfiguraControllo(Me._grbCliente, "_grbCliente", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_grbCliente']/image/text()"))
            ConfiguraControllo(Me._tabPeriodo, "_tabPeriodo", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_tabPeriodo']/image/text()"))
            ConfiguraControllo(Me._lstClienti, "_lstClienti", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lstClienti']/image/text()"))
            ConfiguraControllo(Me._txtCognome, "_txtCognome", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtCognome']/image/text()"))
            ConfiguraControllo(Me._lblCognome, "_lblCognome", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblCognome']/image/text()"))
            ConfiguraControllo(Me._bnRicercaCliente, "_bnRicercaCliente", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnRicercaCliente']/image/text()"))
            ConfiguraControllo(Me._cmbConvenzione, "_cmbConvenzione", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_cmbConvenzione']/image/text()"))
            ConfiguraControllo(Me._txtPartitaIVA, "_txtPartitaIVA", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtPartitaIVA']/image/text()"))
            ConfiguraControllo(Me._txtCodiceFiscale, "_txtCodiceFiscale", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtCodiceFiscale']/image/text()"))
            ConfiguraControllo(Me._lblPartitaIVA, "_lblPartitaIVA", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblPartitaIVA']/image/text()"))
            ConfiguraControllo(Me._lblCodiceFiscale, "_lblCodiceFiscale", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblCodiceFiscale']/image/text()"))
            ConfiguraControllo(Me._cmbComune, "_cmbComune", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_cmbComune']/image/text()"))
            ConfiguraControllo(Me._txtNumero, "_txtNumero", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtNumero']/image/text()"))
            ConfiguraControllo(Me._txtVia, "_txtVia", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtVia']/image/text()"))
            ConfiguraControllo(Me._txtRagioneSociale, "_txtRagioneSociale", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtRagioneSociale']/image/text()"))
            ConfiguraControllo(Me._txtNome, "_txtNome", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtNome']/image/text()"))
            ConfiguraControllo(Me._lblConvenzione, "_lblConvenzione", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblConvenzione']/image/text()"))
            ConfiguraControllo(Me._lblComune, "_lblComune", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblComune']/image/text()"))
            ConfiguraControllo(Me._lblNumero, "_lblNumero", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblNumero']/image/text()"))
            ConfiguraControllo(Me._lblVia, "_lblVia", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblVia']/image/text()"))
            ConfiguraControllo(Me._lblRagioneSociale, "_lblRagioneSociale", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblRagioneSociale']/image/text()"))
            ConfiguraControllo(Me._lblNome, "_lblNome", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblNome']/image/text()"))
            ConfiguraControllo(Me.Periodo, "Periodo", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='Periodo']/image/text()"))
            ConfiguraControllo(Me._pbGiorni, "_pbGiorni", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pbGiorni']/image/text()"))
            ConfiguraControllo(Me._txtPerGiorni, "_txtPerGiorni", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtPerGiorni']/image/text()"))
            ConfiguraControllo(Me._bnOk, "_bnOk", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnOk']/image/text()"))
            ConfiguraControllo(Me._bnC, "_bnC", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnC']/image/text()"))
            ConfiguraControllo(Me._bn0, "_bn0", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bn0']/image/text()"))
            ConfiguraControllo(Me._bn9, "_bn9", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bn9']/image/text()"))
            ConfiguraControllo(Me._bn8, "_bn8", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bn8']/image/text()"))
            ConfiguraControllo(Me._bn7, "_bn7", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bn7']/image/text()"))
            ConfiguraControllo(Me._bn6, "_bn6", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bn6']/image/text()"))
            ConfiguraControllo(Me._bn5, "_bn5", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bn5']/image/text()"))
            ConfiguraControllo(Me._bn4, "_bn4", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bn4']/image/text()"))
            ConfiguraControllo(Me._bn3, "_bn3", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bn3']/image/text()"))
            ConfiguraControllo(Me._bn2, "_bn2", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bn2']/image/text()"))
            ConfiguraControllo(Me._bn1, "_bn1", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bn1']/image/text()"))
            ConfiguraControllo(Me._acc03, "_acc03", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_acc03']/image/text()"))
            ConfiguraControllo(Me._acc02, "_acc02", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_acc02']/image/text()"))
            ConfiguraControllo(Me._acc01, "_acc01", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_acc01']/image/text()"))
            ConfiguraControllo(Me._acc00, "_acc00", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_acc00']/image/text()"))
            ConfiguraControllo(Me._bnScorriAvanti, "_bnScorriAvanti", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnScorriAvanti']/image/text()"))
            ConfiguraControllo(Me._bnScorriIndietro, "_bnScorriIndietro", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnScorriIndietro']/image/text()"))
            ConfiguraControllo(Me._bnInserisce, "_bnInserisce", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnInserisce']/image/text()"))
            ConfiguraControllo(Me._bnAnnulla, "_bnAnnulla", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnAnnulla']/image/text()"))
            ConfiguraControllo(Me._bnElimina, "_bnElimina", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnElimina']/image/text()"))
            ConfiguraControllo(Me._bnRicerca, "_bnRicerca", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnRicerca']/image/text()"))

            Finally
                Me.ResumeLayout()
            End Try
        Catch ex As Exception
            ' The error is only traced here; the caller decides what to show based on errCode
            ' being -1.
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        End Try
    End Sub

#End Region

#Region "Control events"

#End Region

#Region "Constructors"

    Public Sub New(ByVal caller As Form, Optional ByVal fcontainer As Form = Nothing)
        MyBase.New()

        ' Zero means success for each step that reports through this code.
        Dim m_ErrorCode As Short = 0

        Try
            ' Created first because Init, RidisegnaForm and ConfiguraControllo all read from this
            ' handler.
            _handFileXml = New SostitutoHandlerXml("..\..\Configs\SpiaggiaPrenotazioni.xml")
            _ds = New DataSet
            _schermo = New Schermo


            'E' la prima chiamata della InitializeComponent può portare a non inizializzare
            'dei controlli e far scappare degli errori che non sono stati generati dalla VG_errRoot
            'almeno questi sì.
            Me.InitializeComponent()

            ' A failure in Init shows ERROR_ON_INIT, but construction goes on with the designer's
            ' border style.
            Init(m_ErrorCode)
            Select Case m_ErrorCode
                Case 0

                Case Else
                    MSG_ERR(ERROR_ON_INIT, True)
            End Select

            'Inizializzione schermo
            _schermo.getRisoluzioneSchermo()

            ' This needs the screen resolution read just above. m_ErrorCode is reset after
            ' Init, so a failure there is not reported again as a redraw error.
            m_ErrorCode = 0
            Me.RidisegnaForm(m_ErrorCode, _schermo.Schermo)
            ' Set whatever the redraw returned, so later redraws from resolution changes never
            ' re-read the @valid attributes.
            _formDisegnato = True

            Select Case m_ErrorCode
                Case 0

                Case Else
                    MSG_ERR(ERROR_ON_RIDISEGNA_FORM, True)
            End Select

            ' Each caption comes from _DG by a fixed key; an exception stops the remaining
            ' assignments and is reported from within CaricaTesti.
            CaricaTesti()

            inizializzaStrutturaIMPEGNO()

            ' Runs last, so the form is shown as an MDI child only after it has been laid out and
            ' captioned.
            SetForms(caller, fcontainer)
        Catch ex As Exception
            ' An exception from any step above skips the steps after it, and the form is still
            ' constructed with whatever was set so far.
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me
                .Text = _DG("06110001")
                ._grbCliente.Text = _DG("06110002")
                ._lblCognome.Text = _DG("06110003")
                ._bnRicercaCliente.Text = _DG("06110004")
                ._lblPartitaIVA.Text = _DG("06110005")
                ._lblCodiceFiscale.Text = _DG("06110006")
                ._lblConvenzione.Text = _DG("06110007")
                ._lblComune.Text = _DG("06110008")
                ._lblNumero.Text = _DG("06110009")
                ._lblVia.Text = _DG("06110010")
                ._lblRagioneSociale.Text = _DG("06110011")
                ._lblNome.Text = _DG("06110012")
                .Periodo.Text = _DG("06110013")
                ._txtPerGiorni.Text = _DG("06110014")
                ._bnInserisce.Text = _DG("06110015")
                ._bnAnnulla.Text = _DG("06110016")
                ._bnElimina.Text = _DG("06110017")
                ._bnRicerca.Text = _DG("06110018")
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Public Sub New(ByVal caller As Form, ByVal container As Form, ByVal use As Values.Modality)
        ' The chained constructor has already laid out the form, so the Enabled changes below
        ' override the XML @valid values, also after a resolution change. Modalities not listed
        ' leave the buttons as the layout set them.
        Me.New(caller, container)
        Try
            ' The requested modality is stored before the Select, which branches on the stored
            ' field.
            Me._modOperate = use
            Select Case Me._modOperate
                Case ElriTor.Values.Modality.E_INS
                    'Impostazioni 
                    Me._bnInserisce.Enabled = True
                    'Impostazione form in modalita INS
                    impostaModalitaForm(True)

                Case ElriTor.Values.Modality.E_DEL
                    'Impostazione form in modalita DEL
                    Me._bnElimina.Enabled = True
                    impostaModalitaForm(True)

                Case ElriTor.Values.Modality.E_MOD
                    'Impostazioni form in modalita MOD
                    Me._bnInserisce.Enabled = True
                    Me._txtRagioneSociale.Enabled = True
                    'Impostazione form in modalita MOD
                    impostaModalitaForm(True)

                Case ElriTor.Values.Modality.E_SEL
                    'Impostazioni 
                    Me._bnRicerca.Enabled = True
                    'Impostazione form in modalita SEL
                    impostaModalitaForm(True)

                Case ElriTor.Values.Modality.E_SELINS
                    'Impostazioni form nella modalita SEL/INS
                    Me._bnInserisce.Enabled = True
                    Me._bnElimina.Enabled = True
                    Me._bnRicerca.Enabled = True
                    'Impostazione form in modalita SEL
                    impostaModalitaForm(True)

            End Select

            ' Runs for every modality, including ones without a Case, unless an exception was
            ' raised above it.
            creazioneClienteGenerico()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "Init"

    ''' <summary>
    ''' Boolean.Parse accepts only "True" or "False" in any letter case. Any other value throws and
    ''' sets errCode to -1, and "True" keeps the designer's border style.
    ''' </summary>
    Private Sub Init(ByRef errCode As Short)
        Try
            If Boolean.Parse(_handFileXml.GetValue("//parametri/visuali[@nome='SpiaggiaPrenotazioni']/@resizable")) = False Then
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
            End If
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        End Try
    End Sub

#End Region

#Region "Control Events"

    ''' <summary>
    ''' RidisegnaForm's controls are scaled from _schermo.Schermo rather than from its resolution
    ''' argument, so the new resolution must be stored on _schermo before the redraw.
    ''' </summary>
    Private Sub _schermo_ChangedScreenResolution(ByVal sender As Object, ByVal args As ChangedScreenResolutionEventArgs) Handles _schermo.ChangedScreenResolution
        Dim errCode As Short
        Try
            ' Reset on every event so a failure from an earlier resolution change cannot show up
            ' again.
            errCode = 0

            _schermo.Schermo = args.NewResolution
            RidisegnaForm(errCode, _schermo.Schermo)
            Select Case errCode
                Case 0

                Case Else
                    MSG_ERR(ERROR_ON_RIDISEGNA_FORM, True)
            End Select
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region

End Class
