' Drives a tabbed form that edits three kinds of beach records (the Omb, Cab and Sit tabs), each
' with a description, a number and a note, and writes them through SQL Server stored procedures.
' The constructor builds the screen helper and the XML reader, then calls Init, a layout pass
' (RidisegnaForm calling ConfiguraControllo per control), caption loading and SetForms, in that
' order; resolution changes re-run only the layout. The caption of the insert button doubles as
' the mode flag: the public setters and the handlers assign it, and each insert handler compares
' it to a _DG result to choose between insert and update. _tabPageCorrente, the three loaded
' record fields and the shared _conn are the state every handler reads and updates.
#Region "Imports"

Imports ElriTor
Imports System.Windows.Forms

#End Region

Public Class SpiaggiaOggetti

#Region "Constants"

    ''' <summary>
    ''' Start value of every errCode; Init, RidisegnaForm and CleanGC set -1 on failure, and callers
    ''' treat anything else as an error.
    ''' </summary>
    Private Const NESSUN_ERRORE As Integer = 0
    Private Const MSGPREFX As String = "0610"

#End Region

#Region "class variable"

    ''' <summary>
    ''' Source of every position, size, image, tooltip and enabled flag, and of the form's own size,
    ''' each read by an XPath query through GetValue.
    ''' </summary>
    Private _handFileXml As SostitutoHandlerXml
    ''' <summary>
    ''' Declared WithEvents so _schermo_ChangedScreenResolution receives its resolution event; its
    ''' Schermo value is what every adattaPerRisoluzione call scales against.
    ''' </summary>
    Friend WithEvents _schermo As Schermo
    ''' <summary>
    ''' Assigned by SetForms; when it is not Nothing the form is attached to it as an MDI child.
    ''' </summary>
    Private _mdiContainer As A010_Principale
    Private _formCaller As System.Windows.Forms.Form
    Private _ds As DataSet
    Private _da As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' One connection shared by all insert, update and delete methods: created on first use, given
    ''' its connection string and opened at the start of each operation, and passed to
    ''' CheckConnection in every Finally.
    ''' </summary>
    Private _conn As SqlClient.SqlConnection
    ''' <summary>
    ''' Set only by the three-argument constructor, where it picks which action buttons are enabled.
    ''' </summary>
    Private _modOperate As Values.Modality
    Private _iCountOmbrellone As Integer
    Private _iCountCabina As Integer
    Private _iCountSito As Integer
    ''' <summary>
    ''' Record loaded through the matching write-only property; its Codice identifies the row for
    ''' update and delete, and after either succeeds it is replaced by a newly constructed value.
    ''' </summary>
    Private _ombrelloneSpiaggia As CostantiSpiaggia.Ombrellone_Spiaggia
    Private _cabinaSpiaggia As CostantiSpiaggia.Cabina_Spiaggia
    Private _sitoSpiaggia As CostantiSpiaggia.Sito_Spiaggia
    ''' <summary>
    ''' Tab index (0 Omb, 1 Cab, 2 Sit) whose text boxes count as the current edit; it changes only
    ''' once the user agrees to discard or the page is empty, so during a reverted tab change it
    ''' differs from SelectedIndex.
    ''' </summary>
    Private _tabPageCorrente As Integer = 0
    ''' <summary>
    ''' Single tooltip shared by every control, so each layout pass reuses it.
    ''' </summary>
    Private _ttControlli As New ToolTip
    ''' <summary>
    ''' True once the first layout pass has applied the enabled states from the XML.
    ''' </summary>
    Private _abilitazioniApplicate As Boolean = False

#End Region

#Region "Properties"
    ''' <summary>
    ''' Loads a record into the Omb tab's text boxes and switches the insert and cancel captions,
    ''' which later decides the insert handler's branch; a value whose Codice is Nothing is ignored,
    ''' leaving fields and captions as they were.
    ''' </summary>
    Public WriteOnly Property OmbrelloneSpiaggia() As CostantiSpiaggia.Ombrellone_Spiaggia
        Set(ByVal value As CostantiSpiaggia.Ombrellone_Spiaggia)
            Try
                If Not IsNothing(value.Codice) Then
                    _ombrelloneSpiaggia = value
                    WriteTextValue(_txtDescrizioneOmb, value.Descrizione)
                    WriteTextValue(_txtNumeroOmb, value.Numero)
                    WriteTextValue(_txtNoteOmb, value.Note)
                    ' This caption is what inserisciAggiornaOmbrellone compares against its two
                    ' _DG results to choose the insert or the update branch.
                    _bnInserisce.Text = _DG("06100501")
                    _bnAnnulla.Text = _DG("06100502")
                End If
            Catch ex As Exception
                ' Failures are reported through MSG_ERR and not rethrown, so code assigning the
                ' property never sees an exception.
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Same steps as OmbrelloneSpiaggia, applied to the Cab tab's text boxes, with its own caption
    ''' keys.
    ''' </summary>
    Public WriteOnly Property CabinaSpiaggia() As CostantiSpiaggia.Cabina_Spiaggia
        Set(ByVal value As CostantiSpiaggia.Cabina_Spiaggia)
            Try
                If Not IsNothing(value.Codice) Then
                    _cabinaSpiaggia = value
                    WriteTextValue(_txtDescrizioneCab, value.Descrizione)
                    WriteTextValue(_txtNumeroCab, value.Numero)
                    WriteTextValue(_txtNoteCab, value.Note)
                    _bnInserisce.Text = _DG("06100503")
                    _bnAnnulla.Text = _DG("06100504")
                End If
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Same steps as OmbrelloneSpiaggia, applied to the Sit tab's text boxes, with its own caption
    ''' keys.
    ''' </summary>
    Public WriteOnly Property SitoSpiaggia() As CostantiSpiaggia.Sito_Spiaggia
        Set(ByVal value As CostantiSpiaggia.Sito_Spiaggia)
            Try
                If Not IsNothing(value.Codice) Then
                    _sitoSpiaggia = value
                    WriteTextValue(_txtDescrizioneSit, value.Descrizione)
                    WriteTextValue(_txtNumeroSit, value.Numero)
                    WriteTextValue(_txtNoteSit, value.Note)
                    _bnInserisce.Text = _DG("06100505")
                    _bnAnnulla.Text = _DG("06100506")
                End If
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            End Try
        End Set
    End Property

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Forces a full collection and waits for pending finalizers; any exception sets perrCode to
    ''' -1, which the FormClosed handler turns into an ERROR_CLEAR_HM exception.
    ''' </summary>
    Private Sub CleanGC(ByRef perrCode As Int16)
        Try
            GC.Collect()
            GC.WaitForPendingFinalizers()
        Catch ex As Exception
            perrCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Empties the three text boxes of tab tabCorrente (0, 1 or 2; any other value clears nothing)
    ''' and then gives focus to startObject; with clean False only the focus moves.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, ByVal tabCorrente As Integer, Optional ByVal clean As Boolean = True)

        If clean Then

            If tabCorrente = 0 Then
                _txtDescrizioneOmb.Text = ""
                _txtNumeroOmb.Text = ""
                _txtNoteOmb.Text = ""
            ElseIf tabCorrente = 1 Then
                _txtDescrizioneCab.Text = ""
                _txtNumeroCab.Text = ""
                _txtNoteCab.Text = ""
            ElseIf tabCorrente = 2 Then
                _txtDescrizioneSit.Text = ""
                _txtNumeroSit.Text = ""
                _txtNoteSit.Text = ""
            End If

        End If
        ' startObject is typed Object, so Focus is resolved at run time and the argument must be a
        ' control.
        startObject.Focus()

    End Sub

    ''' <summary>
    ''' Stores both forms; only when a container is given is the form attached as its MDI child and
    ''' made visible, otherwise showing it is left to the caller.
    ''' </summary>
    Private Sub SetForms(ByVal caller As System.Windows.Forms.Form, ByVal fcontainer As System.Windows.Forms.Form)
        Try
            _formCaller = caller
            _mdiContainer = fcontainer

            If Not IsNothing(_mdiContainer) Then
                Me.MdiParent = _mdiContainer
                Me.Visible = True
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Lays out one control from the XML node whose nome attribute equals nome: x, y, width and
    ''' height are each parsed with Double.Parse and scaled by adattaPerRisoluzione for
    ''' _schermo.Schermo. A missing or non-numeric value throws, RidisegnaForm catches it, and the
    ''' remaining controls keep their previous layout.
    ''' </summary>
    Private Sub ConfiguraControllo(ByVal controllo As Control, ByVal nome As String, ByVal immagine As String)
        Dim ttControllo As ToolTip = _ttControlli

        controllo.Location = New Point(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/x/text()")), _schermo.Schermo), _
                                       adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/y/text()")), _schermo.Schermo))
        controllo.Size = New Size(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/width/text()")), _schermo.Schermo), _
                                  adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/height/text()")), _schermo.Schermo))

        ' A non-empty image name loads a file as the control's image; the cast to Button means
        ' only buttons can have an image element with text.
        If Not immagine.Equals("") Then
            ' The old image is kept aside and disposed only after the new one is assigned, so the
            ' button never shows a disposed image and repeated passes release the images they
            ' replace.
            Dim vecchiaImmagine As Image = CType(controllo, Button).Image
            CType(controllo, Button).Image = Image.FromFile(MakePathForImage(immagine, _schermo.Schermo))
            If Not IsNothing(vecchiaImmagine) Then vecchiaImmagine.Dispose()
        End If

        ' SetToolTip on the shared tooltip replaces any earlier text for this control, so repeated
        ' layout passes do not stack tips.
        ttControllo.SetToolTip(controllo, _handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/tooltip/text()"))
        ' Enabled is read from the XML @valid attribute only on the first layout pass, so the
        ' states set afterwards survive resolution changes.
        If Not _abilitazioniApplicate Then
            ' This XPath has no //parametri/controlli prefix, so it matches a controllo with this
            ' nome anywhere in the file; CType needs text VB can convert to Boolean or it throws.
            controllo.Enabled = CType(_handFileXml.GetValue("//controllo[@nome='" & nome & "']/@valid"), Boolean)
        End If

    End Sub

    ''' <summary>
    ''' Sizes and centres the form, then lays out every control from the XML in a fixed list.
    ''' Scaling reads _schermo.Schermo, so the resolution handler stores the new value there before
    ''' calling. Any exception sets errCode to -1, and the caller chooses the message.
    ''' </summary>
    Private Sub RidisegnaForm(ByRef errCode As Int16, ByVal resolution As Values.Risoluzione)

        Try
            Me.Size = New Size(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/visuali[@nome='SpiaggiaOggetti']/width/text()")), _schermo.Schermo), _
                               adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/visuali[@nome='SpiaggiaOggetti']/height/text()")), _schermo.Schermo))
            ' Centring happens after the new size is set, so the form is centred at its final
            ' dimensions.
            Me.CenterToScreen()

            ' Layout is suspended while the controls move; ResumeLayout runs on both the success
            ' and the error path so the form never stays suspended.
            Me.SuspendLayout()

            ' The image text is read here and passed in; ConfiguraControllo loads it only when it
            ' is non-empty. Each call positions its control absolutely, so the order of the list
            ' only matters when an exception stops the pass part way.
            ConfiguraControllo(_tabOggetti, "_tabOggetti", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_tabOggetti']/image/text()"))
            ConfiguraControllo(_bnRicerca, "_bnRicerca", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnRicerca']/image/text()"))
            ConfiguraControllo(_bnInserisce, "_bnInserisce", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnInserisce']/image/text()"))
            ConfiguraControllo(_bnElimina, "_bnElimina", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnElimina']/image/text()"))
            ConfiguraControllo(_bnAnnulla, "_bnAnnulla", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnAnnulla']/image/text()"))
            ConfiguraControllo(_txtNumeroOmb, "_txtNumeroOmb", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtNumeroOmb']/image/text()"))
            ConfiguraControllo(_lblNumeroOmb, "_lblNumeroOmb", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblNumeroOmb']/image/text()"))
            ConfiguraControllo(_txtNoteOmb, "_txtNoteOmb", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtNoteOmb']/image/text()"))
            ConfiguraControllo(_lblNoteOmb, "_lblNoteOmb", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblNoteOmb']/image/text()"))
            ConfiguraControllo(_txtDescrizioneOmb, "_txtDescrizioneOmb", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtDescrizioneOmb']/image/text()"))
            ConfiguraControllo(_lblDescrizioneOmb, "_lblDescrizioneOmb", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblDescrizioneOmb']/image/text()"))

            ' Cab tab controls, laid out the same way as the Omb ones above.
            ConfiguraControllo(_txtNumeroCab, "_txtNumeroCab", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtNumeroCab']/image/text()"))
            ConfiguraControllo(_lblNumeroCab, "_lblNumeroCab", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblNumeroCab']/image/text()"))
            ConfiguraControllo(_txtNoteCab, "_txtNoteCab", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtNoteCab']/image/text()"))
            ConfiguraControllo(_lblNoteCab, "_lblNoteCab", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblNoteCab']/image/text()"))
            ConfiguraControllo(_txtDescrizioneCab, "_txtDescrizioneCab", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtDescrizioneCab']/image/text()"))
            ConfiguraControllo(_lblDescrizioneCab, "_lblDescrizioneCab", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblDescrizioneCab']/image/text()"))

            ' Sit tab controls, laid out the same way.
            ConfiguraControllo(_txtNumeroSit, "_txtNumeroSit", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtNumeroSit']/image/text()"))
            ConfiguraControllo(_lblNumeroSit, "_lblNumeroSit", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblNumeroSit']/image/text()"))
            ConfiguraControllo(_txtNoteSit, "_txtNoteSit", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtNoteSit']/image/text()"))
            ConfiguraControllo(_lblNoteSit, "_lblNoteSit", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblNoteSit']/image/text()"))
            ConfiguraControllo(_txtDescrizioneSit, "_txtDescrizioneSit", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtDescrizioneSit']/image/text()"))
            ConfiguraControllo(_lblDescrizioneSit, "_lblDescrizioneSit", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblDescrizioneSit']/image/text()"))

            Me.ResumeLayout()

        Catch ex As Exception
            Me.ResumeLayout()
            ' Errors are only traced here, not shown; the -1 lets the caller show
            ' ERROR_ON_RIDISEGNA_FORM.
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try

    End Sub

#End Region

#Region "Constructors"

    ''' <summary>
    ''' The steps run in a fixed order: XML reader and screen helper first, because Init and
    ''' RidisegnaForm read them; then the single layout pass that applies XML enabled flags; then
    ''' captions; and last SetForms, which shows the form. A failing step shows its message and
    ''' construction continues.
    ''' </summary>
    Public Sub New(ByVal caller As Form, Optional ByVal fcontainer As Form = Nothing)

        Dim errCode As Int16

        Try

            ' errCode is reset before each step, so each check reflects only the step just run.
            errCode = NESSUN_ERRORE

            _ds = New DataSet

            _schermo = New Schermo
            ' A relative path, resolved against the process's current directory, not the
            ' executable's folder.
            _handFileXml = New SostitutoHandlerXml("..\..\Configs\SpiaggiaOggetti.xml")

            InitializeComponent()

            Init(errCode)

            ' A failed Init only shows ERROR_ON_INIT; the form is still laid out and shown.
            Select Case errCode
                Case NESSUN_ERRORE

                Case Else
                    MSG_ERR(ERROR_ON_INIT)
            End Select

            ' Runs before the first RidisegnaForm, which scales everything by _schermo.Schermo.
            _schermo.getRisoluzioneSchermo()

            errCode = NESSUN_ERRORE
            RidisegnaForm(errCode, _schermo.Schermo)
            Select Case errCode
                Case NESSUN_ERRORE

                Case Else
                    MSG_ERR(ERROR_ON_RIDISEGNA_FORM)
            End Select
            ' Set even if the first pass failed, so later passes triggered by resolution changes
            ' never reread Enabled from the XML and keep states set by the three-argument
            ' constructor.
            _abilitazioniApplicate = True

            ' Texts are loaded after layout, from the translation table.
            CaricaTesti()

            ' Last step, so the form becomes visible only after layout and captions are in place.
            SetForms(caller, fcontainer)
       
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the form title, the four button captions and the nine field labels from _DG results;
    ''' the insert and cancel captions are later overwritten by the setters and handlers, which use
    ''' them as mode state.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = _DG("06100001")
                ._bnRicerca.Text = _DG("06100002")
                ._bnInserisce.Text = _DG("06100003")
                ._bnElimina.Text = _DG("06100004")
                ._bnAnnulla.Text = _DG("06100005")

                ._lblNumeroOmb.Text = _DG("06100006")
                ._lblNoteOmb.Text = _DG("06100007")
                ._lblDescrizioneOmb.Text = _DG("06100008")

                ._lblNumeroCab.Text = _DG("06100009")
                ._lblNoteCab.Text = _DG("06100010")
                ._lblDescrizioneCab.Text = _DG("06100011")

                ._lblNumeroSit.Text = _DG("06100012")
                ._lblNoteSit.Text = _DG("06100013")
                ._lblDescrizioneSit.Text = _DG("06100014")

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the two-argument constructor first (layout, XML enabled flags, display), then enables
    ''' buttons for the mode. It only ever sets Enabled to True: a button disabled by the XML and
    ''' not named for the mode stays disabled, Update enables the same button as Insert, and a mode
    ''' not listed changes nothing.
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

                Case Values.Modality.Update
                    _bnInserisce.Enabled = True

                Case Values.Modality.Query
                    _bnRicerca.Enabled = True

                Case Values.Modality.All
                    _bnInserisce.Enabled = True
                    _bnElimina.Enabled = True
                    _bnRicerca.Enabled = True

            End Select

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "Init"

    ''' <summary>
    ''' Boolean.Parse accepts only True or False (any case) and throws on anything else, including a
    ''' missing attribute, which sets errCode to -1; when the value is False the border becomes a
    ''' non-resizable tool window, and True keeps the designer's style.
    ''' </summary>
    Private Sub Init(ByRef errCode As Int16)

        Try
            If Boolean.Parse(_handFileXml.GetValue("//parametri/visuali[@nome='SpiaggiaOggetti']/@resizable")) = False Then
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
            End If
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try

    End Sub

#End Region

#Region "LoadCombo"

    ''' <summary>
    ''' Clears the combo, adds an empty first entry, then the first column of each row as text; an
    ''' exception part way leaves the items added so far.
    ''' </summary>
    Private Sub LoadCombo(ByVal c As ComboBox, ByVal tb As DataTable)

        Dim row As DataRow

        Try
            c.Items.Clear()
            c.Items.Add("")

            For Each row In tb.Rows
                WriteOnComboBox(c, row(0).ToString)
            Next
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub
  
#End Region

#Region "Handles"

    ''' <summary>
    ''' Stores the new resolution before redrawing, because RidisegnaForm scales with
    ''' _schermo.Schermo; Enabled states are left alone since _abilitazioniApplicate is already
    ''' True.
    ''' </summary>
    Private Sub _schermo_ChangedScreenResolution(ByVal sender As Object, ByVal args As ChangedScreenResolutionEventArgs) Handles _schermo.ChangedScreenResolution

        Dim errCode As Int16

        Try
            errCode = NESSUN_ERRORE

            _schermo.Schermo = args.NewResolution
            RidisegnaForm(errCode, _schermo.Schermo)
            Select Case errCode
                Case NESSUN_ERRORE

                Case Else
                    MSG_ERR(ERROR_ON_RIDISEGNA_FORM, True)
            End Select
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Polls the resolution on each timer tick; the form is redrawn only from the
    ''' ChangedScreenResolution handler.
    ''' </summary>
    Private Sub orologio_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles orologio.Tick
        _schermo.getRisoluzioneSchermo()
    End Sub

    ''' <summary>
    ''' Asks for confirmation only when the tab in _tabPageCorrente has text; answering no cancels
    ''' the close. Text on other tabs never prompts.
    ''' </summary>
    Private Sub SpiaggiaOggetti_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            If CheckSomeTextIsNotEmpty(_tabPageCorrente) Then
                If Not MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING) Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub SpiaggiaOggetti_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Dim errCode As Int16

        Try
            If Not _mdiContainer Is Nothing Then

            End If

            ' The GC failure code is turned into an exception so it reaches the same MSG_ERR
            ' report as any other error in this handler.
            errCode = NESSUN_ERRORE
            CleanGC(errCode)
            Select Case errCode
                Case NESSUN_ERRORE
                Case Else
                    Throw New Exception(ERROR_CLEAR_HM)
            End Select

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' The cancel button has two roles: with text on the current tab it asks, then clears and
    ''' resets captions; with all three fields empty it closes the form, and the Closing handler
    ''' then finds nothing to ask about.
    ''' </summary>
    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            If CheckSomeTextIsNotEmpty(_tabPageCorrente) Then
                If MSG_QUESTION(WARNINGCANCELOPERATION) Then
                    ' Clear empties the tab in _tabPageCorrente; the first argument only receives
                    ' focus.
                    Clear(_txtDescrizioneOmb, _tabPageCorrente)

                    ' Because the insert handlers choose their branch by caption, these
                    ' assignments decide what the next insert click does.
                    _bnInserisce.Text = _DG("06100507")
                    _bnAnnulla.Text = _DG("06100508")
                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True at the first non-empty field of the given tab; a field holding only spaces
    ''' counts as text, and a tab value other than 0, 1 or 2 returns False.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty(ByVal tabCorrente As Integer) As Boolean
        Try
            If tabCorrente = 0 Then
                If _txtDescrizioneOmb.Text <> "" Then
                    Return True
                End If
                If _txtNumeroOmb.Text <> "" Then
                    Return True
                End If
                If _txtNoteOmb.Text <> "" Then
                    Return True
                End If
            ElseIf tabCorrente = 1 Then
                If _txtDescrizioneCab.Text <> "" Then
                    Return True
                End If
                If _txtNumeroCab.Text <> "" Then
                    Return True
                End If
                If _txtNoteCab.Text <> "" Then
                    Return True
                End If
            ElseIf tabCorrente = 2 Then
                If _txtDescrizioneSit.Text <> "" Then
                    Return True
                End If
                If _txtNumeroSit.Text <> "" Then
                    Return True
                End If
                If _txtNoteSit.Text <> "" Then
                    Return True
                End If
            End If

            Return False
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Function

    ''' <summary>
    ''' Set just before the handler reassigns SelectedIndex itself, so the SelectedIndexChanged
    ''' raised by that assignment is skipped once instead of prompting again.
    ''' </summary>
    Private revert As Boolean
    Private Sub _tabOggetti_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tabOggetti.SelectedIndexChanged
        If revert Then
            revert = False
            Exit Sub
        End If

        ' SelectedIndex already holds the new tab, while _tabPageCorrente still holds the tab
        ' being left, so this checks the page the user is leaving.
        If CheckSomeTextIsNotEmpty(_tabPageCorrente) Then
            If MSG_QUESTION(WARNINGCANCELOPERATION) Then
                ' Clear uses the old index, so the page being left is emptied before
                ' _tabPageCorrente moves to the new one.
                Clear(_txtDescrizioneOmb, _tabPageCorrente)
                _bnInserisce.Text = _DG("06100509")
                _bnAnnulla.Text = _DG("06100510")
                _tabPageCorrente = _tabOggetti.SelectedIndex
            Else
                ' Example: on tab 0 with text, the user picks tab 2 and answers no; revert becomes
                ' True, SelectedIndex goes back to 0, the event fires again, the guard above
                ' resets revert and exits, and _tabPageCorrente stays 0.
                revert = True
                _tabOggetti.SelectedIndex = _tabPageCorrente
            End If
        Else
            _tabPageCorrente = _tabOggetti.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the visible tab; a SelectedIndex outside 0 to 2 does nothing.
    ''' </summary>
    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        If _tabOggetti.SelectedIndex = 0 Then
            inserisciAggiornaOmbrellone()
        ElseIf _tabOggetti.SelectedIndex = 1 Then
            inserisciAggiornaCabina()
        ElseIf _tabOggetti.SelectedIndex = 2 Then
            inserisciAggiornaSito()
        End If
    End Sub

    ''' <summary>
    ''' Runs only when CheckIsEmpty returns False; the branch is chosen by comparing the insert
    ''' caption with two _DG results, and when neither matches the connection is opened and closed
    ''' with no command run.
    ''' </summary>
    Private Sub inserisciAggiornaOmbrellone()
        Dim cmd As SqlClient.SqlCommand = Nothing

        If Not CheckIsEmpty() Then
            Try
                If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
                _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
                ' Open requires a closed connection, so this depends on CheckConnection in the
                ' Finally of the previous operation.
                _conn.Open()

                With _conn
                    cmd = .CreateCommand
                    With cmd

                        If _bnInserisce.Text = _DG("06100511") Then

                            .CommandText = "SP_INSERT_OMBRELLONI"
                            .CommandType = CommandType.StoredProcedure
                            AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                            AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                            ' GetProgIdForCodeOmbrellone runs its own procedure on the same open
                            ' connection while the parameters are built, before this insert
                            ' executes, and stores the id in _iCountOmbrellone for the counter
                            ' call below.
                            AddParameter(cmd, "@progid", ParameterDirection.Input, GetProgIdForCodeOmbrellone(_conn), SqlDbType.NChar, 8)
                            AddParameter(cmd, "@descrizione", ParameterDirection.Input, _txtDescrizioneOmb.Text, SqlDbType.NVarChar)
                            ' Numero is sent as Int; CheckIsEmpty has already required IsNumeric
                            ' text.
                            AddParameter(cmd, "@numero", ParameterDirection.Input, _txtNumeroOmb.Text, SqlDbType.Int)
                            AddParameter(cmd, "@note", ParameterDirection.Input, _txtNoteOmb.Text, SqlDbType.NVarChar)

                            ' Success is judged by the affected-row count; only a positive count
                            ' runs the counter procedure and clears the fields.
                            If .ExecuteNonQuery > 0 Then
                                ' Parameters are cleared so the counter procedure gets only
                                ' @count; CommandType stays StoredProcedure from above.
                                .Parameters.Clear()
                                .CommandText = "SP_INSERT_CONTATORE_OMBRELLONI"
                                ' Example: if SP_SELECT_PROGID_OMBRELLONI returned 12, @progid was
                                ' sent as 12 and @count is 12 as well.
                                AddParameter(cmd, "@count", ParameterDirection.Input, _iCountOmbrellone.ToString, SqlDbType.Int)
                                .ExecuteNonQuery()

                                ' Captions are left as they are, so the next click again takes the
                                ' insert branch.
                                Clear(_txtDescrizioneOmb, _tabPageCorrente)
                            Else
                                MSG_ERR(ERRORINSERTONTABLE & " OMBRELLONI")
                            End If

                        ElseIf _bnInserisce.Text = _DG("06100513") Then

                            ' Update targets the row loaded through OmbrelloneSpiaggia, identified
                            ' by its Codice.
                            .CommandText = "SP_UPDATE_OMBRELLONI"
                            .CommandType = CommandType.StoredProcedure
                            AddParameter(cmd, "@code", ParameterDirection.Input, _ombrelloneSpiaggia.Codice, SqlDbType.NChar, 16)
                            AddParameter(cmd, "@descrizione", ParameterDirection.Input, _txtDescrizioneOmb.Text, SqlDbType.NVarChar)
                            AddParameter(cmd, "@numero", ParameterDirection.Input, _txtNumeroOmb.Text, SqlDbType.Int)
                            AddParameter(cmd, "@note", ParameterDirection.Input, _txtNoteOmb.Text, SqlDbType.NVarChar)

                            If .ExecuteNonQuery > 0 Then
                                ' After a successful update the loaded record is replaced, the
                                ' fields cleared and the captions reset, so a new update needs a
                                ' fresh record.
                                _ombrelloneSpiaggia = New CostantiSpiaggia.Ombrellone_Spiaggia
                                Clear(_txtDescrizioneOmb, _tabPageCorrente)
                                _bnInserisce.Text = _DG("06100514")
                                _bnAnnulla.Text = _DG("06100515")
                            Else
                                MSG_ERR(ERRORUPDATEONTABLE)
                            End If
                        End If

                    End With
                End With
               
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            Finally
                ' Runs on success, on failure and when no branch matched, so _conn is handed back
                ' after every attempt.
                CheckConnection(_conn)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same flow as inserisciAggiornaOmbrellone with the cabin procedures, the Cab fields,
    ''' _cabinaSpiaggia and _iCountCabina.
    ''' </summary>
    Private Sub inserisciAggiornaCabina()
        Dim cmd As SqlClient.SqlCommand = Nothing

        If Not CheckIsEmpty() Then

            Try
                If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
                _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
                _conn.Open()

                With _conn
                    cmd = .CreateCommand
                    With cmd

                        If _bnInserisce.Text = _DG("06100517") Then

                            .CommandText = "SP_INSERT_CABINE"
                            .CommandType = CommandType.StoredProcedure
                            AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                            AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                            AddParameter(cmd, "@progid", ParameterDirection.Input, GetProgIdForCodeCabina(_conn), SqlDbType.NChar, 8)
                            AddParameter(cmd, "@descrizione", ParameterDirection.Input, _txtDescrizioneCab.Text, SqlDbType.NVarChar)
                            AddParameter(cmd, "@numero", ParameterDirection.Input, _txtNumeroCab.Text, SqlDbType.Int)
                            AddParameter(cmd, "@note", ParameterDirection.Input, _txtNoteCab.Text, SqlDbType.NVarChar)

                            If .ExecuteNonQuery > 0 Then
                                .Parameters.Clear()
                                .CommandText = "SP_INSERT_CONTATORE_CABINE"
                                AddParameter(cmd, "@count", ParameterDirection.Input, _iCountCabina.ToString, SqlDbType.Int)
                                .ExecuteNonQuery()

                                ' Clear empties the tab in _tabPageCorrente; the text box passed
                                ' first only receives focus.
                                Clear(_txtDescrizioneOmb, _tabPageCorrente)

                            Else
                                MSG_ERR(ERRORINSERTONTABLE & " CABINE")
                            End If

                        ElseIf _bnInserisce.Text = _DG("06100519") Then

                            .CommandText = "SP_UPDATE_CABINE"
                            .CommandType = CommandType.StoredProcedure
                            AddParameter(cmd, "@code", ParameterDirection.Input, _cabinaSpiaggia.Codice, SqlDbType.NChar, 16)
                            AddParameter(cmd, "@descrizione", ParameterDirection.Input, _txtDescrizioneCab.Text, SqlDbType.NVarChar)
                            AddParameter(cmd, "@numero", ParameterDirection.Input, _txtNumeroCab.Text, SqlDbType.Int)
                            AddParameter(cmd, "@note", ParameterDirection.Input, _txtNoteCab.Text, SqlDbType.NVarChar)

                            If .ExecuteNonQuery > 0 Then
                                _cabinaSpiaggia = New CostantiSpiaggia.Cabina_Spiaggia
                                Clear(_txtDescrizioneOmb, _tabPageCorrente)
                                _bnInserisce.Text = _DG("06100520")
                                _bnAnnulla.Text = _DG("06100521")
                            Else
                                MSG_ERR(ERRORUPDATEONTABLE & " CABINE")
                            End If

                        End If
                    End With
                End With
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            Finally
                CheckConnection(_conn)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same flow as inserisciAggiornaOmbrellone with the site procedures, the Sit fields,
    ''' _sitoSpiaggia and _iCountSito.
    ''' </summary>
    Private Sub inserisciAggiornaSito()
        Dim cmd As SqlClient.SqlCommand = Nothing

        If Not CheckIsEmpty() Then

            Try
                If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
                _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
                _conn.Open()

                With _conn
                    cmd = .CreateCommand
                    With cmd

                        If _bnInserisce.Text = _DG("06100523") Then

                            .CommandText = "SP_INSERT_SITI"
                            .CommandType = CommandType.StoredProcedure
                            AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                            AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                            AddParameter(cmd, "@progid", ParameterDirection.Input, GetProgIdForCodeSito(_conn), SqlDbType.NChar, 8)
                            AddParameter(cmd, "@descrizione", ParameterDirection.Input, _txtDescrizioneSit.Text, SqlDbType.NVarChar)
                            AddParameter(cmd, "@numero", ParameterDirection.Input, _txtNumeroSit.Text, SqlDbType.Int)
                            AddParameter(cmd, "@note", ParameterDirection.Input, _txtNoteSit.Text, SqlDbType.NVarChar)

                            If .ExecuteNonQuery > 0 Then
                                .Parameters.Clear()
                                .CommandText = "SP_INSERT_CONTATORE_SITI"
                                AddParameter(cmd, "@count", ParameterDirection.Input, _iCountSito.ToString, SqlDbType.Int)
                                .ExecuteNonQuery()

                                Clear(_txtDescrizioneOmb, _tabPageCorrente)

                            Else
                                MSG_ERR(ERRORINSERTONTABLE)
                            End If

                        ElseIf _bnInserisce.Text = _DG("06100525") Then

                            .CommandText = "SP_UPDATE_SITI"
                            .CommandType = CommandType.StoredProcedure
                            AddParameter(cmd, "@code", ParameterDirection.Input, _sitoSpiaggia.Codice, SqlDbType.NChar, 16)
                            AddParameter(cmd, "@descrizione", ParameterDirection.Input, _txtDescrizioneSit.Text, SqlDbType.NVarChar)
                            AddParameter(cmd, "@numero", ParameterDirection.Input, _txtNumeroSit.Text, SqlDbType.Int)
                            AddParameter(cmd, "@note", ParameterDirection.Input, _txtNoteSit.Text, SqlDbType.NVarChar)

                            If .ExecuteNonQuery > 0 Then
                                _sitoSpiaggia = New CostantiSpiaggia.Sito_Spiaggia
                                Clear(_txtDescrizioneOmb, _tabPageCorrente)
                                _bnInserisce.Text = _DG("06100526")
                                _bnAnnulla.Text = _DG("06100527")
                            Else
                                MSG_ERR(ERRORUPDATEONTABLE)
                            End If

                        End If
                    End With
                End With
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            Finally
                CheckConnection(_conn)
            End Try
        End If
    End Sub

    Private Function GetProgIdForCodeOmbrellone(ByVal pConn As SqlClient.SqlConnection) As String
        Dim cmd As SqlClient.SqlCommand = pConn.CreateCommand
        Dim par1 As New SqlClient.SqlParameter

        Try
            With cmd
                .CommandText = "SP_SELECT_PROGID_OMBRELLONI"
                .CommandType = CommandType.StoredProcedure
                ' The input value 0 is only a placeholder; after ExecuteNonQuery the parameter
                ' holds the procedure's output.
                par1 = AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Throw
        End Try
        ' Read after the Try; a failed procedure call is rethrown to the caller, which shows it,
        ' so it does not reach this line.
        _iCountOmbrellone = par1.Value

        ' An Int value converts to plain digits, which the caller sends as the NChar(8) @progid.
        Return par1.Value.ToString
    End Function

    ''' <summary>
    ''' Same as GetProgIdForCodeOmbrellone, using the cabin procedure and filling _iCountCabina.
    ''' </summary>
    Private Function GetProgIdForCodeCabina(ByVal pConn As SqlClient.SqlConnection) As String
        Dim cmd As SqlClient.SqlCommand = pConn.CreateCommand
        Dim par1 As New SqlClient.SqlParameter

        Try
            With cmd
                .CommandText = "SP_SELECT_PROGID_CABINE"
                .CommandType = CommandType.StoredProcedure
                par1 = AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Throw
        End Try
        _iCountCabina = par1.Value

        Return par1.Value.ToString
    End Function

    ''' <summary>
    ''' Same as GetProgIdForCodeOmbrellone, using the site procedure and filling _iCountSito.
    ''' </summary>
    Private Function GetProgIdForCodeSito(ByVal pConn As SqlClient.SqlConnection) As String
        Dim cmd As SqlClient.SqlCommand = pConn.CreateCommand
        Dim par1 As New SqlClient.SqlParameter

        Try
            With cmd
                .CommandText = "SP_SELECT_PROGID_SITI"
                .CommandType = CommandType.StoredProcedure
                par1 = AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Throw
        End Try
        _iCountSito = par1.Value

        Return par1.Value.ToString
    End Function

    ''' <summary>
    ''' Validates the visible tab before insert or update: description non-empty, number non-empty,
    ''' number passes IsNumeric. Only the first failing check shows its message; True means stop,
    ''' False means valid. Example: number 12a passes the empty check, fails IsNumeric, shows that
    ''' message and returns True.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean
        Try
            If _tabOggetti.SelectedIndex = 0 Then
                If _txtDescrizioneOmb.Text = "" Then
                    MSG_INFO(_DG("06100529"))
                    Return True
                End If
                If _txtNumeroOmb.Text = "" Then
                    MSG_INFO(_DG("06100531"))
                    Return True
                End If
                If Not IsNumeric(_txtNumeroOmb.Text) Then
                    MSG_INFO(_DG("06100533"))
                    Return True
                End If
                Return False
            ElseIf _tabOggetti.SelectedIndex = 1 Then
                If _txtDescrizioneCab.Text = "" Then
                    MSG_INFO(_DG("06100535"))
                    Return True
                End If
                If _txtNumeroCab.Text = "" Then
                    MSG_INFO(_DG("06100537"))
                    Return True
                End If
                If Not IsNumeric(_txtNumeroCab.Text) Then
                    MSG_INFO(_DG("06100539"))
                    Return True
                End If
                Return False
            ElseIf _tabOggetti.SelectedIndex = 2 Then
                If _txtDescrizioneSit.Text = "" Then
                    MSG_INFO(_DG("06100541"))
                    Return True
                End If
                If _txtNumeroSit.Text = "" Then
                    MSG_INFO(_DG("06100543"))
                    Return True
                End If
                If Not IsNumeric(_txtNumeroSit.Text) Then
                    MSG_INFO(_DG("06100545"))
                    Return True
                End If
                Return False
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Function

    ''' <summary>
    ''' Opens the shared search form modally with the table name and return value for the visible
    ''' tab; ShowDialog blocks until that form closes.
    ''' </summary>
    Private Sub _bnRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        If _tabOggetti.SelectedIndex = 0 Then
            Dim f As New Z010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, "OMBRELLONI", Values.ValueCallerToReturned.SpiaggiaOmbrelloni, Values.ModalityQuery.SpiaggiaOggetti, "", Values.Applicativo.Retail)
            f.ShowDialog(Me)
        ElseIf _tabOggetti.SelectedIndex = 1 Then
            Dim f As New Z010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, "CABINE", Values.ValueCallerToReturned.SpiaggiaCabine, Values.ModalityQuery.SpiaggiaOggetti, "", Values.Applicativo.Retail)
            f.ShowDialog(Me)
        ElseIf _tabOggetti.SelectedIndex = 2 Then
            Dim f As New Z010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, "SITI", Values.ValueCallerToReturned.SpiaggiaSiti, Values.ModalityQuery.SpiaggiaOggetti, "", Values.Applicativo.Retail)
            f.ShowDialog(Me)
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the visible tab; a SelectedIndex outside 0 to 2 does nothing.
    ''' </summary>
    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        If _tabOggetti.SelectedIndex = 0 Then
            eliminaOmbrellone()
        ElseIf _tabOggetti.SelectedIndex = 1 Then
            eliminaCabina()
        ElseIf _tabOggetti.SelectedIndex = 2 Then
            eliminaSito()
        End If
    End Sub

    ''' <summary>
    ''' Does nothing until a record has been loaded through OmbrelloneSpiaggia. The affected-row
    ''' count is not checked, so whenever the procedure call does not throw, the record is reset,
    ''' the fields cleared and the captions changed.
    ''' </summary>
    Private Sub eliminaOmbrellone()
        Dim cmd As SqlClient.SqlCommand = Nothing

        If Not _ombrelloneSpiaggia.Codice Is Nothing Then

            Try
                If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
                _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
                _conn.Open()

                With _conn
                    cmd = .CreateCommand
                    With cmd
                        .CommandText = "SP_DELETE_OMBRELLONI"
                        .CommandType = CommandType.StoredProcedure
                        AddParameter(cmd, "@code", ParameterDirection.Input, _ombrelloneSpiaggia.Codice, SqlDbType.NChar, 16)
                        .ExecuteNonQuery()
                    End With
                End With

                ' Resetting the record means a second delete click does nothing until another
                ' record is loaded.
                _ombrelloneSpiaggia = New CostantiSpiaggia.Ombrellone_Spiaggia
                Clear(_txtDescrizioneOmb, _tabPageCorrente)
                _bnInserisce.Text = _DG("06100547")
                _bnAnnulla.Text = _DG("06100548")
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            Finally
                CheckConnection(_conn)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same steps as eliminaOmbrellone, using _cabinaSpiaggia and SP_DELETE_CABINE.
    ''' </summary>
    Private Sub eliminaCabina()
        Dim cmd As SqlClient.SqlCommand = Nothing

        If Not _cabinaSpiaggia.Codice Is Nothing Then

            Try
                If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
                _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
                _conn.Open()

                With _conn
                    cmd = .CreateCommand
                    With cmd
                        .CommandText = "SP_DELETE_CABINE"
                        .CommandType = CommandType.StoredProcedure
                        AddParameter(cmd, "@code", ParameterDirection.Input, _cabinaSpiaggia.Codice, SqlDbType.NChar, 16)
                        .ExecuteNonQuery()
                    End With
                End With

                _cabinaSpiaggia = New CostantiSpiaggia.Cabina_Spiaggia
                Clear(_txtDescrizioneOmb, _tabPageCorrente)
                _bnInserisce.Text = _DG("06100549")
                _bnAnnulla.Text = _DG("06100550")

            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            Finally
                CheckConnection(_conn)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same steps as eliminaOmbrellone, using _sitoSpiaggia and SP_DELETE_SITI.
    ''' </summary>
    Private Sub eliminaSito()
        Dim cmd As SqlClient.SqlCommand = Nothing

        If Not _sitoSpiaggia.Codice Is Nothing Then

            Try
                If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
                _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
                _conn.Open()

                With _conn
                    cmd = .CreateCommand
                    With cmd
                        .CommandText = "SP_DELETE_SITI"
                        .CommandType = CommandType.StoredProcedure
                        AddParameter(cmd, "@code", ParameterDirection.Input, _sitoSpiaggia.Codice, SqlDbType.NChar, 16)
                        .ExecuteNonQuery()
                    End With
                End With

                _sitoSpiaggia = New CostantiSpiaggia.Sito_Spiaggia
                Clear(_txtDescrizioneOmb, _tabPageCorrente)
                _bnInserisce.Text = _DG("06100551")
                _bnAnnulla.Text = _DG("06100552")

            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            Finally
                CheckConnection(_conn)
            End Try
        End If
    End Sub


#End Region

End Class
