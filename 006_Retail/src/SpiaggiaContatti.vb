' A Windows Forms MDI child form for entering, updating, deleting and searching beach customer
' contact records, compiled only under the PARCOACQUATICO and SPIAGGIA configurations.
' Construction reads an XML layout file, sets the border style, places and scales each control for
' the current screen resolution, then loads captions; a second constructor also enables buttons by
' modality. Assigning ClienteSpiaggia fills the fields and changes the insert button caption, and
' that caption later decides whether the insert handler runs the insert or the update procedure.
' All database work shares the single _conn field, which is opened per operation and passed to
' CheckConnection in each Finally block.
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Windows.Forms
Imports ElriTor
Imports ElriTor.CostantiSpiaggia
#If CONFIG = "PARCOACQUATICO" Or CONFIG = "SPIAGGIA" Then
''' <summary>
''' Each control's field name is also the value of the nome attribute used to look up its layout,
''' tooltip and image in the XML file, so renaming a control means renaming its XML entry too.
''' </summary>
Public Class SpiaggiaContatti
#Region "Constants"
    ''' <summary>
    ''' Success value for the ByRef Short error codes, which helpers set to -1 on failure. It is
    ''' also compared with ExecuteNonQuery results, so any affected-row count above zero counts as
    ''' success.
    ''' </summary>
    Private Const NESSUN_ERRORE As Integer = 0
    ''' <summary>
    ''' Matches the first four digits of every _DG key used in this form.
    ''' </summary>
    Private Const MSGPREFX As String = "0605"
#End Region

#Region "Dichiarazioni"
    ''' <summary>
    ''' XPath reader over the layout file opened in the constructor; every layout value is read from
    ''' it as text and converted where used.
    ''' </summary>
    Private _handFileXml As SostitutoHandlerXml
    ''' <summary>
    ''' Declared WithEvents so _schermo_ChangedScreenResolution is wired; its Schermo property holds
    ''' the resolution that ConfiguraControllo scales against.
    ''' </summary>
    Friend WithEvents _schermo As New Schermo
    ''' <summary>
    ''' Set by SetForms through CType, so a container of another Form type throws inside SetForms
    ''' and is reported there.
    ''' </summary>
    Private _mdiContainer As A010_Principale
    Private _formCaller As Form
    Private _ds As New DataSet
    Private _da As SqlDataAdapter
    ''' <summary>
    ''' One connection reused by every database operation and created on first use. Setting
    ''' ConnectionString on an open SqlConnection throws, so each operation relies on the previous
    ''' one's Finally call to CheckConnection leaving it closed.
    ''' </summary>
    Private _conn As SqlConnection
    ''' <summary>
    ''' Modality passed to the second constructor; it only affects which buttons that constructor
    ''' enables.
    ''' </summary>
    Private _modOperate As Values.Modality
    ''' <summary>
    ''' Progressive number stored by GetProgIdForCode during an insert and sent to the counter
    ''' procedure after the insert succeeds.
    ''' </summary>
    Private _iCount As Integer
    ''' <summary>
    ''' Record currently shown on the form; its Codice is the key for update and delete. It is
    ''' replaced by a new empty instance after a successful update or delete.
    ''' </summary>
    Private _clienteSpiaggia As Cliente_Spiaggia
    ''' <summary>
    ''' False while the first layout runs, so ConfiguraControllo takes each control's Enabled state
    ''' from the XML; it is then set True, so relayouts after a resolution change keep the states
    ''' set by the modality constructor.
    ''' </summary>
    Private _formDisegnato As Boolean = False
#End Region

#Region "Funzioni"

    ''' <summary>
    ''' Forces a full collection and waits for finalizers. Any exception is turned into perrCode =
    ''' -1 and is not raised to the caller.
    ''' </summary>
    Private Sub CleanGC(ByRef perrCode As Short)
        Try
            GC.Collect()
            GC.WaitForPendingFinalizers()
        Catch ex As Exception
            perrCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' With clean True, empties both combo texts and the form's inputs, then focuses startObject.
    ''' With clean False it only moves focus. startObject is typed Object, so Focus is bound at run
    ''' time.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean Then
            _cmbComune.Text = ""
            _cmbConvenzione.Text = ""
            OLD_FUNCTION.ClearInput(Me)
        End If
        startObject.Focus()
    End Sub

    ''' <summary>
    ''' Stores the caller and, when the container is an A010_Principale, makes this form its MDI
    ''' child and shows it. A Nothing container casts to Nothing, so the form's parent and
    ''' visibility stay unchanged.
    ''' </summary>
    Private Sub SetForms(ByVal caller As Form, ByVal fcontainer As Form)
        Try
            _formCaller = caller
            _mdiContainer = CType(fcontainer, A010_Principale)
            If Not IsNothing(_mdiContainer) Then
                Me.MdiParent = _mdiContainer
                Me.Visible = True
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        End Try
    End Sub

    ''' <summary>
    ''' Positions and sizes one control from the x, y, width and height values of its XML entry,
    ''' scaling each through adattaPerRisoluzione for the current resolution. Double.Parse uses the
    ''' current culture, so the decimal separator in the file must match it.
    ''' </summary>
    Private Sub ConfiguraControllo(ByVal controllo As Control, _
                                    ByVal nome As String, _
                                    ByVal immagine As String)
        ' A Static local in an instance method lives once per form instance, so relayouts reuse
        ' one ToolTip and SetToolTip replaces a control's text instead of adding new ToolTip
        ' components.
        Static tolTip As New ToolTip
        controllo.Location = New Point( _
            OLD_FUNCTION.adattaPerRisoluzione( _
                Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/x/text()")), _schermo.Schermo), _
            OLD_FUNCTION.adattaPerRisoluzione( _
                Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/y/text()")), _schermo.Schermo))
        controllo.Size = New Size( _
            OLD_FUNCTION.adattaPerRisoluzione( _
                Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/width/text()")), __schermo.Schermo), _
            OLD_FUNCTION.adattaPerRisoluzione( _
                Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/height/text()")), _schermo.Schermo))

        ' A non-empty image value requires the control to be a Button; for any other control the
        ' CType throws, and RidisegnaForm's Catch stops the layout of every control after it.
        If Not immagine.Equals("") Then
            Dim vecchiaImmagine As Image = CType(controllo, Button).Image
            ' Image.FromFile keeps the file locked while the image lives, so the image is copied
            ' into a new Bitmap and the file image is disposed at End Using.
            Using img As Image = Image.FromFile(OLD_FUNCTION.MakePathForImage(immagine, _schermo.Schermo))
                CType(controllo, Button).Image = New Bitmap(img)
            End Using
            ' The replaced button image is disposed only after the new one is assigned, so
            ' repeated redraws do not pile up bitmaps.
            If Not IsNothing(vecchiaImmagine) Then vecchiaImmagine.Dispose()
        End If
        tolTip.SetToolTip(controllo, _handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/tooltip/text()"))
        ' This XPath searches //controllo anywhere in the file, not only under
        ' parametri/controlli. CBool needs text such as True, False or a number. Only the first
        ' layout sets it, so a redraw keeps the modality's buttons.
        If Not _formDisegnato Then controllo.Enabled = CBool(_handFileXml.GetValue("//controllo[@nome='" & nome & "']/@valid"))
    End Sub

    ''' <summary>
    ''' Lays out every control in a fixed order through ConfiguraControllo. The first exception
    ''' skips all remaining controls, is traced, and sets errCode to -1 for the caller to report.
    ''' </summary>
    Private Sub RidisegnaForm(ByRef errCode As Short, _
                              ByVal resolution As Values.Risoluzione)
        Try
            ' Centers before layout so the form's position is set even if a control entry fails
            ' later.
            Me.CenterToScreen()
            ' Suspends layout so the many location and size changes below are applied in one pass
            ' at ResumeLayout.
            Me.SuspendLayout()

            ' The image text read here becomes ConfiguraControllo's immagine argument; for labels,
            ' text boxes and combos the XML must give an empty value, or the Button cast fails.
            ConfiguraControllo(Me._lblNome, "_lblNome", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblNome']/image/text()")))
            ConfiguraControllo(Me._txtNome, "_txtNome", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtNome']/image/text()")))
            ConfiguraControllo(Me._lblCognome, "_lblCognome", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblCognome']/image/text()")))
            ConfiguraControllo(Me._txtCognome, "_txtCognome", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtCognome']/image/text()")))
            ConfiguraControllo(Me._lblRagioneSociale, "_lblRagioneSociale", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblRagioneSociale']/image/text()")))
            ConfiguraControllo(Me._txtRagioneSociale, "_txtRagioneSociale", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtRagioneSociale']/image/text()")))
            ConfiguraControllo(Me._lblCodiceFiscale, "_lblCodiceFiscale", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblCodiceFiscale']/image/text()")))
            ConfiguraControllo(Me._txtCodiceFiscale, "_txtCodiceFiscale", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtCodiceFiscale']/image/text()")))
            ConfiguraControllo(Me._lblPartitaIVA, "_lblPartitaIVA", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblPartitaIVA']/image/text()")))
            ConfiguraControllo(Me._txtPartitaIVA, "_txtPartitaIVA", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtPartitaIVA']/image/text()")))
            ConfiguraControllo(Me._lblVia, "_lblVia", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblVia']/image/text()")))
            ConfiguraControllo(Me._txtVia, "_txtVia", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtVia']/image/text()")))
            ConfiguraControllo(Me._lblNumero, "_lblNumero", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblNumero']/image/text()")))
            ConfiguraControllo(Me._txtNumero, "_txtNumero", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtNumero']/image/text()")))
            ConfiguraControllo(Me._lblComune, "_lblComune", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblComune']/image/text()")))
            ConfiguraControllo(Me._cmbComune, "_cmbComune", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_cmbComune']/image/text()")))
            ConfiguraControllo(Me._lblTelefono, "_lblTelefono", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblTelefono']/image/text()")))
            ConfiguraControllo(Me._txtTelefono, "_txtTelefono", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtTelefono']/image/text()")))
            ConfiguraControllo(Me._lblConvenzione, "_lblConvenzione", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblConvenzione']/image/text()")))
            ConfiguraControllo(Me._cmbConvenzione, "_cmbConvenzione", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_cmbConvenzione']/image/text()")))
            ConfiguraControllo(Me._lblNote, "_lblNote", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblNote']/image/text()")))
            ConfiguraControllo(Me._txtNote, "_txtNote", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtNote']/image/text()")))
            ConfiguraControllo(Me._lblDocumento, "_lblDocumento", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblDocumento']/image/text()")))
            ConfiguraControllo(Me._txtDocumento, "_txtDocumento", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtDocumento']/image/text()")))
            ConfiguraControllo(Me._lblCellulare, "_lblCellulare", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblCellulare']/image/text()")))
            ConfiguraControllo(Me._txtCellulare, "_txtCellulare", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtCellulare']/image/text()")))
            ConfiguraControllo(Me._lblCellulare2, "_lblCellulare2", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblCellulare2']/image/text()")))
            ConfiguraControllo(Me._txtCellulare2, "_txtCellulare2", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtCellulare2']/image/text()")))

            ' The four buttons are laid out last; their image entries may be non-empty.
            ConfiguraControllo(Me._bnInserisce, "_bnInserisce", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnInserisce']/image/text()")))
            ConfiguraControllo(Me._bnElimina, "_bnElimina", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnElimina']/image/text()")))
            ConfiguraControllo(Me._bnRicerca, "_bnRicerca", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnRicerca']/image/text()")))
            ConfiguraControllo(Me._bnAnnulla, "_bnAnnulla", CStr(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnAnnulla']/image/text()")))

            Me.ResumeLayout()
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot)
            errCode = -1
        End Try
    End Sub
#End Region

#Region "Metodi"
    ''' <summary>
    ''' Loads a record into the form. A record whose Codice is Nothing is ignored and leaves the
    ''' fields and the stored record unchanged.
    ''' </summary>
    Public WriteOnly Property ClienteSpiaggia() As Cliente_Spiaggia
        Set(ByVal value As Cliente_Spiaggia)
            Try
                If Not IsNothing(value.Codice) Then
                    _clienteSpiaggia = value

                    OLD_FUNCTION.WriteTextValue(_txtNome, value.Nome)
                    OLD_FUNCTION.WriteTextValue(_txtCognome, value.Cognome)
                    OLD_FUNCTION.WriteTextValue(_txtRagioneSociale, value.Ragsoc)
                    OLD_FUNCTION.WriteTextValue(_txtCodiceFiscale, value.Codfisc)
                    OLD_FUNCTION.WriteTextValue(_txtPartitaIVA, value.Piva)
                    OLD_FUNCTION.WriteTextValue(_txtVia, value.Via)
                    OLD_FUNCTION.WriteTextValue(_txtNumero, value.Numero)
                    OLD_FUNCTION.WriteOnComboBoxValue(_cmbComune, value.Comune)

                    OLD_FUNCTION.WriteTextValue(_txtTelefono, value.Telefono)
                    OLD_FUNCTION.WriteOnComboBoxValue(_cmbConvenzione, value.Convenzione)
                    OLD_FUNCTION.WriteTextValue(_txtNote, value.Note)
                    OLD_FUNCTION.WriteTextValue(_txtCellulare, value.Cellulare)
                    OLD_FUNCTION.WriteTextValue(_txtCellulare2, value.Cellulare2)
                    OLD_FUNCTION.WriteTextValue(_txtDocumento, value.Documento)

                    ' The insert handler chooses between insert and update by comparing this
                    ' caption with _DG("06050505") and _DG("06050507"), so the caption text is the
                    ' form's mode.
                    _bnInserisce.Text = _DG("06050501")
                    _bnAnnulla.Text = _DG("06050502")
                End If
            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
            End Try
        End Set
    End Property
#End Region

#Region "Costruttori"
    ''' <summary>
    ''' Order matters: the XML handler must exist before Init and RidisegnaForm read it, the
    ''' resolution must be read before the first layout, and captions are loaded last. Errors from
    ''' Init and the layout are shown, but construction goes on. The relative config path resolves
    ''' against the process working directory.
    ''' </summary>
    Public Sub New(ByVal caller As Form, _
                   ByVal fcontainer As Form)
        Dim errCode As Short = NESSUN_ERRORE
        Try
            _handFileXml = New SostitutoHandlerXml("..\..\Configs\SpiaggiaContatti.xml")
            InitializeComponent()

            Init(errCode)
            Select Case errCode
                Case NESSUN_ERRORE
                    '<niente da fare>
                Case Else
                    VisualizzazioneMessaggi.MSG_ERR(_DG("06050503"))
            End Select
            ' Fills _schermo.Schermo before the first layout, which scales every control against
            ' it.
            _schermo.getRisoluzioneSchermo()
            ' Resets the code so an Init failure, already reported, is not reported again as a
            ' layout failure.
            errCode = NESSUN_ERRORE
            RidisegnaForm(errCode, _schermo.Schermo)
            ' From here on, ConfiguraControllo no longer changes Enabled, so later relayouts keep
            ' button states.
            _formDisegnato = True
            Select Case errCode
                Case NESSUN_ERRORE
                    '<niente da fare>
                Case Else
                    VisualizzazioneMessaggi.MSG_ERR(ERROR_ON_RIDISEGNA_FORM)
            End Select

            CaricaTesti()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        End Try


    End Sub

    ''' <summary>
    ''' Sets the form title and every label and button caption from _DG keys, including the first
    ''' caption of the insert button that the insert handler later tests.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = _DG("06050001")
                ._lblNome.Text = _DG("06050002")
                ._lblCognome.Text = _DG("06050003")
                ._lblRagioneSociale.Text = _DG("06050004")
                ._lblCodiceFiscale.Text = _DG("06050005")
                ._lblPartitaIVA.Text = _DG("06050006")
                ._lblVia.Text = _DG("06050007")
                ._lblNumero.Text = _DG("06050008")
                ._lblComune.Text = _DG("06050009")
                ._lblTelefono.Text = _DG("06050010")
                ._lblConvenzione.Text = _DG("06050011")
                ._lblNote.Text = _DG("06050012")
                ._lblDocumento.Text = _DG("06050013")

                ._lblCellulare.Text = _DG("06050014")
                ._lblCellulare2.Text = _DG("06050015")

                ._bnInserisce.Text = _DG("06050016")
                ._bnElimina.Text = _DG("06050017")
                ._bnRicerca.Text = _DG("06050018")
                ._bnAnnulla.Text = _DG("06050019")
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        End Try
    End Sub

    ''' <summary>
    ''' Runs the base constructor first, so the XML Enabled states are already set, then only turns
    ''' buttons on: View, or a modality not listed, leaves the XML states as they are, and All
    ''' enables insert, delete and search.
    ''' </summary>
    Public Sub New(ByVal caller As Form, ByVal container As Form, ByVal use As Values.Modality)
        Me.New(caller, container)
        Try
            _modOperate = use
            Select Case _modOperate
                Case Values.Modality.Insert
                    _bnInserisce.Enabled = True
                Case Values.Modality.Delete
                    _bnElimina.Enabled = True
                Case Values.Modality.View
                    '<niente da fare>
                Case Values.Modality.Search
                    _bnRicerca.Enabled = True
                Case Values.Modality.All
                    _bnInserisce.Enabled = True
                    _bnElimina.Enabled = True
                    _bnRicerca.Enabled = True
            End Select
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        End Try
    End Sub

    ''' <summary>
    ''' Reads the resizable attribute of the SpiaggiaContatti visual entry; False gives a fixed
    ''' tool-window border, True keeps the designer border. Boolean.Parse accepts only True or False
    ''' (any case), so other text throws and errCode becomes -1.
    ''' </summary>
    Private Sub Init(ByRef errCode As Short)
        Try
            With Me
                'legge lo stile della finestra da file e imposta visualizzazioni
                Dim fixed As Boolean = Not Boolean.Parse(Me._handFileXml.GetValue("//parametri/visuali[@nome='SpiaggiaContatti']/@resizable"))
                If fixed Then
                    .FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
                End If
            End With
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot)
            errCode = -1
        End Try
    End Sub

   

    ''' <summary>
    ''' Refills a combo with a blank first item, then the first column of each row of the table, as
    ''' text.
    ''' </summary>
    Private Sub LoadCombo(ByVal c As ComboBox, ByVal tb As DataTable)
        Try
            Dim dr As DataRow
            c.Items.Clear()
            c.Items.Add("")
            For Each dr In tb.Rows
                OLD_FUNCTION.WriteOnComboBox(c, dr(0).ToString)
            Next
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        End Try
    End Sub

    ''' <summary>
    ''' Stores the new resolution before relaying out, since RidisegnaForm scales from
    ''' _schermo.Schermo. _formDisegnato is already True here, so Enabled states are kept.
    ''' </summary>
    Private Sub _schermo_ChangedScreenResolution(ByVal sender As Object, ByVal args As ChangedScreenResolutionEventArgs) Handles _schermo.ChangedScreenResolution
        Dim errCode As Short = NESSUN_ERRORE
        Try
            _schermo.Schermo = args.NewResolution
            RidisegnaForm(errCode, _schermo.Schermo)
            Select Case errCode
                Case NESSUN_ERRORE
                    '<niente da fare>
                Case Else
                    VisualizzazioneMessaggi.MSG_ERR(ERROR_ON_RIDISEGNA_FORM)
            End Select
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        End Try
    End Sub

#End Region

#Region "Eventi"
    ''' <summary>
    ''' Each tick asks the Schermo object to reread the resolution; a change comes back through the
    ''' ChangedScreenResolution handler.
    ''' </summary>
    Private Sub orologio_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Orologio.Tick
        _schermo.getRisoluzioneSchermo()
    End Sub

    ''' <summary>
    ''' If any text box or combo holds text, asks for confirmation and cancels the close when it is
    ''' refused. An exception is shown and the close goes on.
    ''' </summary>
    Private Sub SpiaggiaContatti_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            If CheckSomeTextIsNotEmpty() = True Then
                If Not (VisualizzazioneMessaggi.MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING)) Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        End Try
    End Sub

    ''' <summary>
    ''' Forces memory cleanup; a CleanGC failure is raised as an exception so it reaches the same
    ''' error message path.
    ''' </summary>
    Private Sub SpiaggiaContatti_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            If Not _mdiContainer Is Nothing Then
            End If
            'pulisce la memoria
            Dim errCode As Short = NESSUN_ERRORE
            CleanGC(errCode)
            If errCode <> NESSUN_ERRORE Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        End Try
    End Sub

   Private Sub _bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If CheckSomeTextIsNotEmpty() = True Then
                If (VisualizzazioneMessaggi.MSG_QUESTION(WARNINGCANCELOPERATION)) Then
                    Exit Sub
                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        End Try
    End Sub

    ''' <summary>
    ''' Looks for any TextBox or ComboBox with text, returning True at the first one found. Types
    ''' are matched by full type name, so a control whose type derives from TextBox or ComboBox has
    ''' another name and is not counted. On an exception the message is shown and the function
    ''' returns the default False.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            Dim ctrs As Control
            Dim cmp As Control
            Dim ctr As Control

            'cerco nei controls del form
            For Each ctrs In Me.Controls
                'se trovo un groupbox, cerco al suo interno
                If ctrs.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    ' Only the GroupBox's direct children are checked; controls nested deeper are
                    ' not reached.
                    For Each cmp In ctrs.Controls
                        If _
                            (cmp.GetType.ToString.Equals("System.Windows.Forms.TextBox") _
                            Or cmp.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) _
                        Then
                            If Not cmp.Text = "" Then
                                Return True
                            End If
                        End If
                    Next
                Else
                    ' A top-level control that is not a GroupBox causes a scan of all top-level
                    ' controls.
                    For Each ctr In Me.Controls
                        If _
                            (ctr.GetType.ToString.Equals("System.Windows.Forms.TextBox") _
                            Or ctr.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) _
                        Then
                            If Not ctr.Text = "" Then
                                Return True
                            End If
                        End If
                    Next
                End If
            Next
            Return False
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        End Try
    End Function

    Private Sub _cmbComune_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbComune.DropDown
        CaricaListaComuni(_cmbComune)
    End Sub

    ''' <summary>
    ''' With text typed, reloads the list and replaces the text with the first real entry, item 1,
    ''' since item 0 is the blank. For example, items "", "X", "Y" set the text to "X"; a list with
    ''' just the blank clears the text.
    ''' </summary>
    Private Sub _cmbComune_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbComune.LostFocus
        If Not _cmbComune.Text = "" Then
            CaricaListaComuni(_cmbComune)
            If _cmbComune.Items.Count > 1 Then
                _cmbComune.Text = CStr(_cmbComune.Items(1))
            Else
                _cmbComune.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the shared connection, runs SP_SELECT_COMUNE with the combo's current text, and
    ''' refills the combo with a blank followed by the first column of each returned row.
    ''' </summary>
    Private Sub CaricaListaComuni(ByRef cmbLista As ComboBox)
        Dim cmd As SqlCommand = Nothing
        Dim dtr As SqlDataReader

        Try

            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.GestionePalmare)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_COMUNE"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(cmd, "@prefx", ParameterDirection.Input, cmbLista.Text, SqlDbType.NVarChar, 100)
                dtr = .ExecuteReader
                ' Items are cleared only after ExecuteReader succeeds, so a failed query keeps the
                ' previous list.
                cmbLista.Items.Clear()
                cmbLista.Items.Add("")
                Do While dtr.Read
                    OLD_FUNCTION.WriteOnComboBox(cmbLista, dtr(0))
                Loop
                dtr.Close()
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        Finally
            ' Runs on success and on failure, so the shared connection is handed back before the
            ' next operation sets its ConnectionString.
            OLD_FUNCTION.CheckConnection(_conn)
        End Try
    End Sub

    Private Sub _cmbConvenzione_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbConvenzione.DropDown
        CaricaListaConvenzioni(_cmbConvenzione)
    End Sub

    ''' <summary>
    ''' Same flow as CaricaListaComuni but with SP_SELECT_CONVENZIONE, filling the combo from the
    ''' DENOMINAZIONE column by name.
    ''' </summary>
    Private Sub CaricaListaConvenzioni(ByRef cmbLista As ComboBox)
        Dim cmd As SqlCommand = Nothing
        Dim dtr As SqlDataReader

        Try

            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.GestionePalmare)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_CONVENZIONE"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(cmd, "@prefx", ParameterDirection.Input, cmbLista.Text, SqlDbType.NVarChar, 100)
                dtr = .ExecuteReader
                cmbLista.Items.Clear()
                cmbLista.Items.Add("")
                Do While dtr.Read
                    OLD_FUNCTION.WriteOnComboBox(cmbLista, dtr("DENOMINAZIONE"))
                Loop
                dtr.Close()
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        Finally
            OLD_FUNCTION.CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when CheckIsEmpty finds the required fields filled. The button caption picks the
    ''' branch: the insert caption calls SP_INSERT_CLIENTI and then the counter procedure on the
    ''' same command, and the update caption calls SP_UPDATE_CLIENTI keyed by the loaded record. A
    ''' caption matching neither opens and returns the connection without running a command.
    ''' </summary>
    Private Sub _bnInserisce_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Dim cmd As SqlCommand = Nothing
        If Not CheckIsEmpty() Then
            Try
                Dim paramInt As SqlParameter
                If IsNothing(_conn) Then _conn = New SqlConnection
                _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.GestionePalmare)
                _conn.Open()
                cmd = _conn.CreateCommand
                With cmd
                    If _bnInserisce.Text = _DG("06050505") Then
                        .CommandText = "SP_INSERT_CLIENTI"
                        .CommandType = CommandType.StoredProcedure
                        ' Root and company codes are uppercased and sent as 3-character
                        ' fixed-length values.
                        OLD_FUNCTION.AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                        OLD_FUNCTION.AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

                        ' GetProgIdForCode runs on the same open connection before the remaining
                        ' parameters are added and sets _iCount as a side effect, which the
                        ' counter call below uses.
                        OLD_FUNCTION.AddParameter(cmd, "@progid", ParameterDirection.Input, GetProgIdForCode(_conn), SqlDbType.NChar, 8)
                        OLD_FUNCTION.AddParameter(cmd, "@nome", ParameterDirection.Input, _txtNome.Text, SqlDbType.NVarChar, 100)
                        OLD_FUNCTION.AddParameter(cmd, "@cognome", ParameterDirection.Input, _txtCognome.Text, SqlDbType.NVarChar, 100)
                        OLD_FUNCTION.AddParameter(cmd, "@ragsoc", ParameterDirection.Input, _txtRagioneSociale.Text, SqlDbType.NVarChar, 200)
                        OLD_FUNCTION.AddParameter(cmd, "@codfisc", ParameterDirection.Input, _txtCodiceFiscale.Text, SqlDbType.NChar, 16)
                        OLD_FUNCTION.AddParameter(cmd, "@piva", ParameterDirection.Input, _txtPartitaIVA.Text, SqlDbType.NChar, 11)
                        OLD_FUNCTION.AddParameter(cmd, "@via", ParameterDirection.Input, _txtVia.Text, SqlDbType.NVarChar, 100)
                        OLD_FUNCTION.AddParameter(cmd, "@numero", ParameterDirection.Input, _txtNumero.Text, SqlDbType.NVarChar, 10)
                        OLD_FUNCTION.AddParameter(cmd, "@desccomune", ParameterDirection.Input, _cmbComune.Text, SqlDbType.VarChar, 50)
                        OLD_FUNCTION.AddParameter(cmd, "@telefono", ParameterDirection.Input, _txtTelefono.Text, SqlDbType.NVarChar, 25)
                        OLD_FUNCTION.AddParameter(cmd, "@descconvenzione", ParameterDirection.Input, _cmbConvenzione.Text, SqlDbType.NVarChar, 250)
                        OLD_FUNCTION.AddParameter(cmd, "@note", ParameterDirection.Input, _txtNote.Text, SqlDbType.NVarChar, 250)
                        OLD_FUNCTION.AddParameter(cmd, "@cellulare", ParameterDirection.Input, _txtCellulare.Text, SqlDbType.NVarChar, 20)
                        OLD_FUNCTION.AddParameter(cmd, "@cellulare2", ParameterDirection.Input, _txtCellulare2.Text, SqlDbType.NVarChar, 20)
                        OLD_FUNCTION.AddParameter(cmd, "@documento", ParameterDirection.Input, _txtDocumento.Text, SqlDbType.NVarChar, 20)

                        paramInt = OLD_FUNCTION.AddParameter(cmd, "@codice", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                        ' ExecuteNonQuery returns the affected-row count, or -1 when the procedure
                        ' suppresses counts, in which case the error branch is taken even if rows
                        ' were written.
                        If .ExecuteNonQuery > NESSUN_ERRORE Then
                            ' The command is reused, so the insert parameters must be removed
                            ' before the counter procedure is called; CommandType stays
                            ' StoredProcedure.
                            .Parameters.Clear()
                            .CommandText = "SP_INSERT_CONTATORE_CLIENTI"
                            ' The counter value is passed as text to an Int parameter, and ADO.NET
                            ' converts it at execution.
                            OLD_FUNCTION.AddParameter(cmd, "@count", ParameterDirection.Input, _iCount.ToString, SqlDbType.Int, 0)
                            .ExecuteNonQuery()
                            ' Captions are left as they are, so the next click inserts again.
                            Clear(_txtNome)
                        Else
                            VisualizzazioneMessaggi.MSG_ERR(ERRORINSERTONTABLE)
                        End If
                    Else
                        If _bnInserisce.Text = _DG("06050507") Then
                            .CommandText = "SP_UPDATE_CLIENTI"
                            .CommandType = CommandType.StoredProcedure
                            ' Uses the Codice of the record loaded through ClienteSpiaggia, so
                            ' this branch needs one to have been loaded.
                            OLD_FUNCTION.AddParameter(cmd, "@code", ParameterDirection.Input, _clienteSpiaggia.Codice, SqlDbType.NChar, 16)
                            OLD_FUNCTION.AddParameter(cmd, "@nome", ParameterDirection.Input, _txtNome.Text, SqlDbType.NVarChar, 100)
                            OLD_FUNCTION.AddParameter(cmd, "@cognome", ParameterDirection.Input, _txtCognome.Text, SqlDbType.NVarChar, 100)
                            OLD_FUNCTION.AddParameter(cmd, "@ragsoc", ParameterDirection.Input, _txtRagioneSociale.Text, SqlDbType.NVarChar, 200)
                            OLD_FUNCTION.AddParameter(cmd, "@codfisc", ParameterDirection.Input, _txtCodiceFiscale.Text, SqlDbType.NChar, 16)
                            OLD_FUNCTION.AddParameter(cmd, "@piva", ParameterDirection.Input, _txtPartitaIVA.Text, SqlDbType.NChar, 11)
                            OLD_FUNCTION.AddParameter(cmd, "@via", ParameterDirection.Input, _txtVia.Text, SqlDbType.NVarChar, 100)
                            OLD_FUNCTION.AddParameter(cmd, "@numero", ParameterDirection.Input, _txtNumero.Text, SqlDbType.NVarChar, 10)
                            OLD_FUNCTION.AddParameter(cmd, "@desccomune", ParameterDirection.Input, _cmbComune.Text, SqlDbType.VarChar, 50)
                            OLD_FUNCTION.AddParameter(cmd, "@telefono", ParameterDirection.Input, _txtTelefono.Text, SqlDbType.NVarChar, 25)
                            OLD_FUNCTION.AddParameter(cmd, "@descconvenzione", ParameterDirection.Input, _cmbConvenzione.Text, SqlDbType.NVarChar, 250)
                            OLD_FUNCTION.AddParameter(cmd, "@note", ParameterDirection.Input, _txtNote.Text, SqlDbType.NVarChar, 250)
                            OLD_FUNCTION.AddParameter(cmd, "@cellulare", ParameterDirection.Input, _txtCellulare.Text, SqlDbType.NVarChar, 20)
                            OLD_FUNCTION.AddParameter(cmd, "@cellulare2", ParameterDirection.Input, _txtCellulare2.Text, SqlDbType.NVarChar, 20)
                            OLD_FUNCTION.AddParameter(cmd, "@documento", ParameterDirection.Input, _txtDocumento.Text, SqlDbType.NVarChar, 20)


                            If .ExecuteNonQuery > NESSUN_ERRORE Then
                                ' Drops the saved record so a later delete or update no longer
                                ' targets it, then puts the form back into the mode given by the
                                ' new captions.
                                _clienteSpiaggia = New Cliente_Spiaggia
                                Clear(_txtNome)
                                _bnInserisce.Text = _DG("06050508")
                                _bnAnnulla.Text = _DG("06050509")
                            Else
                                VisualizzazioneMessaggi.MSG_ERR(ERRORUPDATEONTABLE)
                            End If
                        End If
                    End If
                End With
            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
            Finally
                OLD_FUNCTION.CheckConnection(_conn)
            End Try
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Needs pConn to be open. Runs SP_SELECT_PROGID_CLIENTI, reads its Int output, stores it in
    ''' _iCount and returns it as text; for example an output of 42 sets _iCount to 42 and returns
    ''' "42". A DBNull output makes CInt throw, and the exception goes to the caller.
    ''' </summary>
    Private Function GetProgIdForCode(ByVal pConn As SqlConnection) As String
        Dim cmd As SqlCommand = pConn.CreateCommand
        ' The instance created here is replaced by the parameter AddParameter returns.
        Dim paramInt As New SqlParameter
        Try
            With cmd
                .CommandText = "SP_SELECT_PROGID_CLIENTI"
                .CommandType = CommandType.StoredProcedure
                paramInt = OLD_FUNCTION.AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Throw
        End Try
        ' These lines run after the Try, only when the procedure call succeeded; an error goes to the caller.
        _iCount = CInt(paramInt.Value)
        Return (paramInt.Value.ToString)
    End Function

    ''' <summary>
    ''' Checks name, surname, company name, municipality and agreement in that order; the first
    ''' empty one shows its message and returns True, stopping the save. Other fields are optional.
    ''' On an exception the message is shown and the function returns the default False.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean
        Try

            If _txtNome.Text = "" Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("06050511"))
                Return True
            End If
            If _txtCognome.Text = "" Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("06050513"))
                Return True
            End If
            If _txtRagioneSociale.Text = "" Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("06050515"))
                Return True
            End If
            If _cmbComune.Text = "" Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("06050517"))
                Return True
            End If
            If _cmbConvenzione.Text = "" Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("06050518"))
                Return True
            End If
            Return False
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        End Try
    End Function
   
    ''' <summary>
    ''' Opens the generic search dialog modally over the CLIENTI set, with this form passed as
    ''' caller.
    ''' </summary>
    Private Sub _bnRicerca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Dim rc As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "CLIENTI", Values.ValueCallerToReturned.SpiaggiaContatti, Values.ModalityQuery.SpiaggiaContatti, "", Values.Applicativo.GestionePalmare)
        rc.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Acts only when a record with a Codice is loaded. The affected-row count is not checked; once
    ''' SP_DELETE_CLIENTI runs without an exception, the record is dropped, the fields cleared and
    ''' the captions reset. If it throws, the message is shown and the loaded record stays.
    ''' </summary>
    Private Sub _bnElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Dim cmd As SqlCommand = Nothing
        If Not _clienteSpiaggia.Codice Is Nothing Then
            Try
                If IsNothing(_conn) Then _conn = New SqlConnection
                _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.GestionePalmare)
                _conn.Open()
                cmd = _conn.CreateCommand
                With cmd
                    .CommandText = "SP_DELETE_CLIENTI"
                    .CommandType = CommandType.StoredProcedure
                    OLD_FUNCTION.AddParameter(cmd, "@code", ParameterDirection.Input, _clienteSpiaggia.Codice, SqlDbType.NChar, 16)
                    .ExecuteNonQuery()
                End With
                _clienteSpiaggia = New Cliente_Spiaggia
                Clear(_txtNome)
                _bnInserisce.Text = _DG("06050520")
                _bnAnnulla.Text = _DG("06050521")
            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
            Finally
                OLD_FUNCTION.CheckConnection(_conn)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' With data present, a confirmed question clears the form and resets both captions, and a
    ''' refused one changes nothing. With no data the form closes, and the Closing handler then
    ''' finds no text, so it does not ask again.
    ''' </summary>
    Private Sub _bnAnnulla_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            If CheckSomeTextIsNotEmpty() = True Then
                If (VisualizzazioneMessaggi.MSG_QUESTION(WARNINGCANCELOPERATION)) Then
                    Clear(_txtNome)
                    _bnInserisce.Text = _DG("06050522")
                    _bnAnnulla.Text = _DG("06050523")
                Else
                    Exit Sub
                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        End Try
    End Sub
#End Region

End Class
#End If
