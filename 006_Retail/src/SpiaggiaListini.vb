' A Windows Forms window reads and writes beach price lists through SQL Server stored procedures,
' with one get/set procedure pair for each of the six pages of _tbcOggetti. The constructor runs
' Init, reads the screen resolution, lays out the controls from an XML file (RidisegnaForm), loads
' captions (CaricaTesti), fills every price box (aggiornaDati) and only then attaches the form to
' its MDI parent. Season and accessory combos are filled on DropDown, together with code arrays
' whose index k matches combo item k. Any combo or sector change reloads all prices, and the
' insert button validates the current page before calling the matching setter. All database
' methods share one lazily created connection, which each opens at its start and hands to
' CheckConnection in Finally.
Imports System.Data.SqlClient
Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.OLD_FUNCTION


Public Class SpiaggiaListini

#Region "Constants"

    ''' <summary>
    ''' Starting value of the ByRef error codes that Init, RidisegnaForm and CleanGC set to -1 on
    ''' failure; callers compare the code against this constant to decide whether to show an error
    ''' message.
    ''' </summary>
    Private Const NESSUN_ERRORE As Integer = 0
    ''' <summary>
    ''' Joined in front of a four-digit suffix to build the keys passed to _DG in CaricaTesti, so
    ''' "0609" &amp; "0001" becomes "06090001"; the literal keys used in _bnAnnulla_Click and
    ''' CheckIsEmpty begin with the same digits but are written out in full.
    ''' </summary>
    Private Const MSGPREFX As String = "0609"

    ''' <summary>
    ''' Procedure names used by the getPrezzo* functions; each procedure returns its price in one or
    ''' two Float output parameters.
    ''' </summary>
    Public Const SPGETPREZZOOMBRELLONESPIAGGIA As String = "SP_GET_PREZZO_OMBRELLONE"
    Public Const SPGETPREZZOCABINASPIAGGIA As String = "SP_GET_PREZZO_CABINA"
    Public Const SPGETPREZZOSITOSPIAGGIA As String = "SP_GET_PREZZO_SITO"
    Public Const SPGETPREZZOACCESSORIOSPIAGGIA As String = "SP_GET_PREZZO_ACCESSORIO"
    Public Const SPGETPREZZOINGRESSOSPIAGGIA As String = "SP_GET_PREZZO_INGRESSO"
    Public Const SPGETPREZZOLETTINOSPIAGGIA As String = "SP_GET_PREZZO_LETTINO"

    ''' <summary>
    ''' Counterparts used by the setPrezzo* methods; they take the price as an input parameter
    ''' instead of returning it.
    ''' </summary>
    Public Const SPSETPREZZOOMBRELLONESPIAGGIA As String = "SP_SET_PREZZO_OMBRELLONE"
    Public Const SPSETPREZZOCABINASPIAGGIA As String = "SP_SET_PREZZO_CABINA"
    Public Const SPSETPREZZOSITOSPIAGGIA As String = "SP_SET_PREZZO_SITO"
    Public Const SPSETPREZZOACCESSORIOSPIAGGIA As String = "SP_SET_PREZZO_ACCESSORIO"
    Public Const SPSETPREZZOINGRESSOSPIAGGIA As String = "SP_SET_PREZZO_INGRESSO"
    Public Const SPSETPREZZOLETTINOSPIAGGIA As String = "SP_SET_PREZZO_LETTINO"

#End Region

#Region "Variables, Objects & Properties"

    ''' <summary>
    ''' XML source of every layout value, tooltip, enabled flag and the resizable flag; built in the
    ''' constructor before InitializeComponent and read by Init, RidisegnaForm and
    ''' ConfiguraControllo through XPath queries.
    ''' </summary>
    Private _handFileXml As SostitutoHandlerXml

    ''' <summary>
    ''' Declared WithEvents so that _schermo_ChangedScreenResolution can handle its resolution
    ''' event; its Schermo property is the resolution that every size and position is scaled to.
    ''' </summary>
    Friend WithEvents _schermo As Schermo

    Private _mdiContainer As A010_Principale
    Private _formCaller As Windows.Forms.Form
    Private _ds As DataSet
    Private _da As SqlDataAdapter
    ''' <summary>
    ''' Created by whichever database method runs first and reused afterwards; its connection string
    ''' is reassigned before each Open, so SqlConnection.Open only succeeds if the previous call
    ''' left the connection closed.
    ''' </summary>
    Private _conn As SqlConnection
    ''' <summary>
    ''' One ToolTip shared by all configured controls; it is disposed in FormClosed.
    ''' </summary>
    Private _tooltip As New ToolTip
    ''' <summary>
    ''' False only during the first layout; ConfiguraControllo reads the XML enabled flag only while
    ''' it is False, so a later redraw keeps whatever Enabled state the modality constructor or
    ''' other code has set since.
    ''' </summary>
    Private _formDisegnato As Boolean = False

    ''' <summary>
    ''' Set only by the three-argument constructor, after the base constructor has already shown the
    ''' form.
    ''' </summary>
    Private _modOperate As Values.Modality

    ''' <summary>
    ''' Each array runs parallel to its season combo: slot 0 is "" for the blank first item and slot
    ''' k holds the code of combo item k. It stays Nothing until the combo's first DropDown rebuilds
    ''' it.
    ''' </summary>
    Private _codiciStagioniOMB() As String
    Private _codiciStagioniCAB() As String
    Private _codiciStagioniSIT() As String
    Private _codiciStagioniACC() As String
    Private _codiciStagioniING() As String
    Private _codiciStagioniLET() As String

    ''' <summary>
    ''' Parallel to _cmbAccessorioACC in the same way, with "" in slot 0; getPrezzoAccessorio skips
    ''' its query when the selected slot holds "".
    ''' </summary>
    Private _codiciAccessoriACC() As String

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Forces a full collection and waits for pending finalizers; any exception is reported only as
    ''' perrCode -1, which FormClosed turns into a thrown exception so its own Catch shows the
    ''' error.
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
    ''' Optionally clears the form's input through ClearInput, then gives focus to startObject;
    ''' Focus is called late-bound on an Object, so startObject must expose a Focus method or the
    ''' call fails at run time.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean Then
            OLD_FUNCTION.ClearInput(Me)
        End If
        If Not IsNothing(startObject) Then
            startObject.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Stores the caller and container; only when a container is given does the form become its MDI
    ''' child and get shown here, otherwise showing the form is left to the code that created it.
    ''' </summary>
    Private Sub SetForms(ByVal caller As Windows.Forms.Form, ByVal fcontainer As Windows.Forms.Form)

        Try

            _formCaller = caller
            _mdiContainer = fcontainer

            If Not IsNothing(_mdiContainer) Then
                MdiParent = _mdiContainer
                Visible = True
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot))
        End Try

    End Sub
    ''' <summary>
    ''' Looks up the control's node by nome, parses x, y, width and height as Double and scales each
    ''' with adattaPerRisoluzione for the current resolution. A missing or non-numeric value makes
    ''' Double.Parse throw, which leaves the method early and reaches RidisegnaForm's Catch, so the
    ''' controls after it in RidisegnaForm's list keep their old layout.
    ''' </summary>
    Private Sub ConfiguraControllo(ByVal controllo As Control, ByVal nome As String, ByVal immagine As String)
        Dim info As ToolTip = _tooltip

        controllo.Location = New Point(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/x/text()")), _schermo.Schermo), adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/y/text()")), _schermo.Schermo))
        controllo.Size = New Size(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/width/text()")), _schermo.Schermo), adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/height/text()")), _schermo.Schermo))
        ' A non-empty image path assumes the control is a Button; any other control with an image
        ' node throws InvalidCastException. The old image is disposed only after the new one is
        ' assigned, so the button never shows a disposed bitmap and repeated redraws do not keep
        ' old bitmaps alive.
        If Not immagine.Equals("") Then
            Dim vecchiaImmagine As Image = CType(controllo, Button).Image
            CType(controllo, Button).Image = Image.FromFile(MakePathForImage(immagine, _schermo.Schermo))
            If Not IsNothing(vecchiaImmagine) Then vecchiaImmagine.Dispose()
        End If
        info.SetToolTip(controllo, _handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/tooltip/text()"))
        ' This query uses //controllo anywhere in the document and the valid attribute, which
        ' CBool must be able to convert from text such as "True" or "False". It is applied on the
        ' first layout only.
        If Not _formDisegnato Then controllo.Enabled = CBool(_handFileXml.GetValue("//controllo[@nome='" & nome & "']/@valid"))

    End Sub
    ''' <summary>
    ''' Sizes and centres the form from the visuali node, then configures each control in a fixed
    ''' list. Sizes come from _schermo.Schermo, so callers must update that property before calling;
    ''' on failure errCode becomes -1 and the exception is traced, not shown.
    ''' </summary>
    Private Sub RidisegnaForm(ByRef errCode As Short, ByVal resolution As Values.Risoluzione)
        Try
            Me.Size = New Size(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/visuali[@nome='SpiaggiaListini']/width/text()")), _schermo.Schermo), adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/visuali[@nome='SpiaggiaListini']/height/text()")), _schermo.Schermo))
            Me.CenterToScreen()

            'Setto la size e la location dei controlli
            SuspendLayout()

            ' Each call passes the text of the same node's image element; for text boxes, labels,
            ' combos and radio buttons that element must be empty, otherwise ConfiguraControllo's
            ' cast to Button fails.
            ConfiguraControllo(_tbcOggetti, "_tbcOggetti", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_tbcOggetti']/image/text()"))
            ConfiguraControllo(_bnInserisce, "_bnInserisce", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnInserisce']/image/text()"))
            ConfiguraControllo(_bnAnnulla, "_bnAnnulla", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnAnnulla']/image/text()"))

            ConfiguraControllo(_txtPrezzoOMB, "_txtPrezzoOMB", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtPrezzoOMB']/image/text()"))
            ConfiguraControllo(_lblPrezzoOMB, "_lblPrezzoOMB", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblPrezzoOMB']/image/text()"))
            ConfiguraControllo(_cmbStagioneOMB, "_cmbStagioneOMB", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_cmbStagioneOMB']/image/text()"))
            ConfiguraControllo(_lblStagioneOMB, "_lblStagioneOMB", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblStagioneOMB']/image/text()"))
            ConfiguraControllo(_rdbSettore5OMB, "_rdbSettore5OMB", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_rdbSettore5OMB']/image/text()"))
            ConfiguraControllo(_rdbSettore4OMB, "_rdbSettore4OMB", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_rdbSettore4OMB']/image/text()"))
            ConfiguraControllo(_rdbSettore3OMB, "_rdbSettore3OMB", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_rdbSettore3OMB']/image/text()"))
            ConfiguraControllo(_rdbSettore2OMB, "_rdbSettore2OMB", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_rdbSettore2OMB']/image/text()"))
            ConfiguraControllo(_rdbSettore1OMB, "_rdbSettore1OMB", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_rdbSettore1OMB']/image/text()"))
            ConfiguraControllo(_lblSettoreOMB, "_lblSettoreOMB", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblSettoreOMB']/image/text()"))

            ConfiguraControllo(_txtPrezzoCAB, "_txtPrezzoCAB", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtPrezzoCAB']/image/text()"))
            ConfiguraControllo(_lblPrezzoCAB, "_lblPrezzoCAB", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblPrezzoCAB']/image/text()"))
            ConfiguraControllo(_cmbStagioneCAB, "_cmbStagioneCAB", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_cmbStagioneCAB']/image/text()"))
            ConfiguraControllo(_lblStagioneCAB, "_lblStagioneCAB", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblStagioneCAB']/image/text()"))
            ConfiguraControllo(_rdbSettore5CAB, "_rdbSettore5CAB", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_rdbSettore5CAB']/image/text()"))
            ConfiguraControllo(_rdbSettore4CAB, "_rdbSettore4CAB", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_rdbSettore4CAB']/image/text()"))
            ConfiguraControllo(_rdbSettore3CAB, "_rdbSettore3CAB", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_rdbSettore3CAB']/image/text()"))
            ConfiguraControllo(_rdbSettore2CAB, "_rdbSettore2CAB", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_rdbSettore2CAB']/image/text()"))
            ConfiguraControllo(_rdbSettore1CAB, "_rdbSettore1CAB", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_rdbSettore1CAB']/image/text()"))
            ConfiguraControllo(_lblSettoreCAB, "_lblSettoreCAB", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblSettoreCAB']/image/text()"))

            ConfiguraControllo(_txtPrezzoSIT, "_txtPrezzoSIT", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtPrezzoSIT']/image/text()"))
            ConfiguraControllo(_lblPrezzoSIT, "_lblPrezzoSIT", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblPrezzoSIT']/image/text()"))
            ConfiguraControllo(_cmbStagioneSIT, "_cmbStagioneSIT", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_cmbStagioneSIT']/image/text()"))
            ConfiguraControllo(_lblStagioneSIT, "_lblStagioneSIT", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblStagioneSIT']/image/text()"))
            ConfiguraControllo(_rdbSettore5SIT, "_rdbSettore5SIT", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_rdbSettore5SIT']/image/text()"))
            ConfiguraControllo(_rdbSettore4SIT, "_rdbSettore4SIT", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_rdbSettore4SIT']/image/text()"))
            ConfiguraControllo(_rdbSettore3SIT, "_rdbSettore3SIT", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_rdbSettore3SIT']/image/text()"))
            ConfiguraControllo(_rdbSettore2SIT, "_rdbSettore2SIT", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_rdbSettore2SIT']/image/text()"))
            ConfiguraControllo(_rdbSettore1SIT, "_rdbSettore1SIT", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_rdbSettore1SIT']/image/text()"))
            ConfiguraControllo(_lblSettoreSIT, "_lblSettoreSIT", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblSettoreSIT']/image/text()"))

            ConfiguraControllo(_cmbAccessorioACC, "_cmbAccessorioACC", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_cmbAccessorioACC']/image/text()"))
            ConfiguraControllo(_txtPrezzoACC, "_txtPrezzoACC", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtPrezzoACC']/image/text()"))
            ConfiguraControllo(_lblPrezzoACC, "_lblPrezzoACC", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblPrezzoACC']/image/text()"))
            ConfiguraControllo(_cmbStagioneACC, "_cmbStagioneACC", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_cmbStagioneACC']/image/text()"))
            ConfiguraControllo(_lblStagioneACC, "_lblStagioneACC", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblStagioneACC']/image/text()"))
            ConfiguraControllo(_lblAccessorioACC, "_lblAccessorioACC", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblAccessorioACC']/image/text()"))

            ConfiguraControllo(_txtPrezzoRidottoING, "_txtPrezzoRidottoING", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtPrezzoRidottoING']/image/text()"))
            ConfiguraControllo(_lblPrezzoRidottoING, "_lblPrezzoRidottoING", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblPrezzoRidottoING']/image/text()"))
            ConfiguraControllo(_txtPrezzoInteroING, "_txtPrezzoInteroING", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtPrezzoInteroING']/image/text()"))
            ConfiguraControllo(_lblPrezzoInteroING, "_lblPrezzoInteroING", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblPrezzoInteroING']/image/text()"))
            ConfiguraControllo(_cmbStagioneING, "_cmbStagioneING", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_cmbStagioneING']/image/text()"))
            ConfiguraControllo(_lblStagioneING, "_lblStagioneING", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblStagioneING']/image/text()"))

            ConfiguraControllo(_txtPrezzoRidottoLET, "_txtPrezzoRidottoLET", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtPrezzoRidottoLET']/image/text()"))
            ConfiguraControllo(_lblPrezzoRidottoLET, "_lblPrezzoRidottoLET", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblPrezzoRidottoLET']/image/text()"))
            ConfiguraControllo(_txtPrezzoInteroLET, "_txtPrezzoInteroLET", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtPrezzoInteroLET']/image/text()"))
            ConfiguraControllo(_lblPrezzoInteroLET, "_lblPrezzoInteroLET", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblPrezzoInteroLET']/image/text()"))
            ConfiguraControllo(_cmbStagioneLET, "_cmbStagioneLET", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_cmbStagioneLET']/image/text()"))
            ConfiguraControllo(_lblStagioneLET, "_lblStagioneLET", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblStagioneLET']/image/text()"))

            ResumeLayout()
        Catch ex As Exception
            ' Only traced here; the caller decides whether to show ERROR_ON_RIDISEGNA_FORM by
            ' testing errCode.
            TraceErr(ex, _VG_errRoot)
            errCode = -1
        End Try

    End Sub
    ''' <summary>
    ''' Sets the caption of the form and of each control from _DG keys made of MSGPREFX and a
    ''' running suffix. The price text boxes get texts here too, but in the constructor aggiornaDati
    ''' runs afterwards and replaces them with the prices read from the database.
    ''' </summary>
    Private Sub CaricaTesti()

        Try

            With Me
                .Text = _DG(MSGPREFX & "0001")

                ._bnInserisce.Text = _DG(MSGPREFX & "0002")
                ._bnAnnulla.Text = _DG(MSGPREFX & "0003")
                ._txtPrezzoOMB.Text = _DG(MSGPREFX & "0004")
                ._lblPrezzoOMB.Text = _DG(MSGPREFX & "0005")
                ._lblStagioneOMB.Text = _DG(MSGPREFX & "0006")
                ._rdbSettore5OMB.Text = _DG(MSGPREFX & "0007")
                ._rdbSettore4OMB.Text = _DG(MSGPREFX & "0008")
                ._rdbSettore3OMB.Text = _DG(MSGPREFX & "0009")
                ._rdbSettore2OMB.Text = _DG(MSGPREFX & "0010")
                ._rdbSettore1OMB.Text = _DG(MSGPREFX & "0011")
                ._lblSettoreOMB.Text = _DG(MSGPREFX & "0012")
                ._txtPrezzoCAB.Text = _DG(MSGPREFX & "0013")
                ._lblPrezzoCAB.Text = _DG(MSGPREFX & "0014")
                ._lblStagioneCAB.Text = _DG(MSGPREFX & "0015")
                ._rdbSettore5CAB.Text = _DG(MSGPREFX & "0016")
                ._rdbSettore4CAB.Text = _DG(MSGPREFX & "0017")
                ._rdbSettore3CAB.Text = _DG(MSGPREFX & "0018")
                ._rdbSettore2CAB.Text = _DG(MSGPREFX & "0019")
                ._rdbSettore1CAB.Text = _DG(MSGPREFX & "0020")
                ._lblSettoreCAB.Text = _DG(MSGPREFX & "0021")
                ._txtPrezzoSIT.Text = _DG(MSGPREFX & "0022")
                ._lblPrezzoSIT.Text = _DG(MSGPREFX & "0023")
                ._lblStagioneSIT.Text = _DG(MSGPREFX & "0024")
                ._rdbSettore5SIT.Text = _DG(MSGPREFX & "0025")
                ._rdbSettore4SIT.Text = _DG(MSGPREFX & "0026")
                ._rdbSettore3SIT.Text = _DG(MSGPREFX & "0027")
                ._rdbSettore2SIT.Text = _DG(MSGPREFX & "0028")
                ._rdbSettore1SIT.Text = _DG(MSGPREFX & "0029")
                ._lblSettoreSIT.Text = _DG(MSGPREFX & "0030")
                ._txtPrezzoACC.Text = _DG(MSGPREFX & "0031")
                ._lblPrezzoACC.Text = _DG(MSGPREFX & "0032")
                ._lblStagioneACC.Text = _DG(MSGPREFX & "0033")
                ._lblAccessorioACC.Text = _DG(MSGPREFX & "0034")
                ._txtPrezzoRidottoING.Text = _DG(MSGPREFX & "0035")
                ._lblPrezzoRidottoING.Text = _DG(MSGPREFX & "0036")
                ._txtPrezzoInteroING.Text = _DG(MSGPREFX & "0037")
                ._lblPrezzoInteroING.Text = _DG(MSGPREFX & "0038")
                ._lblStagioneING.Text = _DG(MSGPREFX & "0039")
                ._txtPrezzoRidottoLET.Text = _DG(MSGPREFX & "0040")
                ._lblPrezzoRidottoLET.Text = _DG(MSGPREFX & "0041")
                ._txtPrezzoInteroLET.Text = _DG(MSGPREFX & "0042")
                ._lblPrezzoInteroLET.Text = _DG(MSGPREFX & "0043")
                ._lblStagioneLET.Text = _DG(MSGPREFX & "0044")

            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        End Try


    End Sub

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Builds the form in a fixed order: XML handler, designer controls, Init, resolution, first
    ''' layout, captions, prices, MDI attach. Failures in Init or RidisegnaForm show a message but
    ''' construction goes on, so the form can still appear with default border or layout.
    ''' </summary>
    Public Sub New(ByVal caller As Windows.Forms.Form, Optional ByVal fcontainer As Windows.Forms.Form = Nothing)
        Dim err As Short

        Try
            err = NESSUN_ERRORE

            _ds = New DataSet
            _schermo = New Schermo

            _handFileXml = New SostitutoHandlerXml("..\..\Configs\SpiaggiaListini.xml")

            InitializeComponent()

            ' Init and RidisegnaForm both touch designer controls, which is why they run only
            ' after InitializeComponent.
            Init(err)
            Select Case err
                Case NESSUN_ERRORE

                Case Else
                    MSG_ERR(ERROR_ON_INIT)
            End Select

            ' Fills _schermo.Schermo with the current resolution, which RidisegnaForm reads for
            ' every scaled value.
            _schermo.getRisoluzioneSchermo()
            RidisegnaForm(err, _schermo.Schermo)
            ' Set even when the first layout failed, so later redraws never reapply the XML
            ' enabled flags.
            _formDisegnato = True
            Select Case err
                Case NESSUN_ERRORE

                Case Else
                    MSG_ERR(ERROR_ON_RIDISEGNA_FORM)
            End Select

            CaricaTesti()

            ' At this point no combo has a selection, so each getter sends season code "" and
            ' sector 1, and the accessory price stays 0 because its query is skipped.
            aggiornaDati()

            ' Runs last so that the form becomes visible as an MDI child only after layout,
            ' captions and prices are in place.
            SetForms(caller, fcontainer)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        End Try



    End Sub

    ''' <summary>
    ''' Runs the two-argument constructor in full, so the form may already be visible, and then
    ''' applies the modality. VB Select Case does not fall through: only InserimentoVendita and
    ''' ModificaRespoSicurezza enable _bnInserisce, while ModificaVendita, CancellazioneVendita,
    ''' InserimentoRespoSicurezza and any other value keep the state read from the XML.
    ''' </summary>
    Public Sub New(ByVal caller As Windows.Forms.Form, ByVal container As Windows.Forms.Form, ByVal use As Values.Modality)
        Me.New(caller, container)
        Try
            _modOperate = use
            Select Case _modOperate
                Case Values.Modality.InserimentoVendita
                    _bnInserisce.Enabled = True
                Case Values.Modality.ModificaVendita
                Case Values.Modality.CancellazioneVendita
                Case Values.Modality.InserimentoRespoSicurezza
                Case Values.Modality.ModificaRespoSicurezza
                    _bnInserisce.Enabled = True
                Case Else
            End Select

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot))
        End Try
    End Sub

#End Region

#Region "Constructor Methods"

    ''' <summary>
    ''' Reads the resizable attribute of the form's visuali node; when it is False the border
    ''' becomes FixedToolWindow. Boolean.Parse accepts only "True" or "False" in any case, so any
    ''' other text throws and sets errCode to -1.
    ''' </summary>
    Private Sub Init(ByRef errCode As Short)

        Try


            If Not Boolean.Parse(_handFileXml.GetValue("//parametri/visuali[@nome='SpiaggiaListini']/@resizable")) Then
                FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
            End If


        Catch ex As Exception
            TraceErr(ex, _VG_errRoot)
            errCode = -1
        End Try

    End Sub

#End Region

#Region "Others Methods"

    ''' <summary>
    ''' Refills a combo with a blank first item followed by column 0 of each row; unlike
    ''' caricaComboStagioni it builds no code array, so SelectedIndex cannot be mapped to a code
    ''' through it.
    ''' </summary>
    Private Sub LoadCombo(ByVal c As ComboBox, ByVal tb As DataTable)
        Dim row As DataRow
        Try
            c.Items.Clear()
            c.Items.Add("")
            For Each row In tb.Rows
                WriteOnComboBox(c, row(0).ToString)
            Next
        Catch EX As Exception
            MSG_ERR(TraceErr(EX, _VG_errRoot))
        End Try

    End Sub
    ''' <summary>
    ''' Re-runs RidisegnaForm, which reads Enabled from the XML on the first layout only. After a
    ''' resolution change, _bnInserisce keeps the state the modality given to the constructor set.
    ''' </summary>
    Private Sub _schermo_ChangedScreenResolution(ByVal sender As Object, ByVal args As ChangedScreenResolutionEventArgs) Handles _schermo.ChangedScreenResolution
        ' Starts at NESSUN_ERRORE because RidisegnaForm changes the code only on failure.
        Dim err As Short
        Try
            err = NESSUN_ERRORE
            ' Stored before the redraw because RidisegnaForm scales everything from
            ' _schermo.Schermo, not from the resolution argument it receives.
            _schermo.Schermo = args.NewResolution
            RidisegnaForm(err, _schermo.Schermo)
            Select Case err
                Case NESSUN_ERRORE

                Case Else
                    MSG_ERR(ERROR_ON_RIDISEGNA_FORM)
            End Select
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot))
        End Try
    End Sub

#End Region

#Region "Orologio"

    ''' <summary>
    ''' On each timer tick the current screen resolution is read again through _schermo; the redraw
    ''' itself happens in the handler for its ChangedScreenResolution event.
    ''' </summary>
    Private Sub orologio_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles orologio.Tick
        _schermo.getRisoluzioneSchermo()
    End Sub

#End Region

#Region "Form Events"

    ''' <summary>
    ''' When any scanned text box or combo has text, the user is asked to confirm; answering no sets
    ''' e.Cancel, so the form stays open.
    ''' </summary>
    Private Sub SpiaggiaListini_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try

            If CheckSomeTextIsNotEmpty() Then

                If Not MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING) Then
                    e.Cancel = True
                End If

            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot))
        End Try
    End Sub
    ''' <summary>
    ''' Disposes the shared tooltip and forces a garbage collection; a failed collection is raised
    ''' as ERROR_CLEAR_HM so the Catch below reports it.
    ''' </summary>
    Private Sub SpiaggiaListini_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            _tooltip.Dispose()
            If Not _mdiContainer Is Nothing Then

            End If

            'Clean Managed Heap
            Dim err As Short = NESSUN_ERRORE
            CleanGC(err)
            Select Case err
                Case NESSUN_ERRORE

                Case Else
                    Throw New Exception(ERROR_CLEAR_HM)
            End Select

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot))
        End Try
    End Sub

#End Region

#Region "Click Buttons"

    '***************************************************
    '*  MANAGE CLICK BUTTONS
    '***************************************************
    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        ' With some text present and the user confirming, only the two button captions are reset
        ' from _DG keys; no field is cleared and the form stays open. With no text at all the form
        ' closes, and Closing then finds nothing to ask about.
        Try
            If CheckSomeTextIsNotEmpty() Then
                If MSG_QUESTION(WARNINGCANCELOPERATION) Then
                    _bnInserisce.Text = _DG("06090501")
                    _bnAnnulla.Text = _DG("06090502")
                End If
            Else
                Me.Close()
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot))
        End Try
    End Sub
    ''' <summary>
    ''' Tells whether any TextBox or ComboBox has text, matching the exact type name, so subclasses
    ''' of either do not count. GroupBox children are scanned one level deep; for every other
    ''' top-level control the whole set of top-level controls is scanned again. Controls inside
    ''' other containers are not reached. After a caught exception the function ends without a
    ''' Return and so yields False.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean

        Try
            For Each _oggetto As Windows.Forms.Control In Me.Controls
                If _oggetto.GetType().ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each _item As Windows.Forms.Control In _oggetto.Controls
                        If (_item.GetType().ToString.Equals("System.Windows.Forms.TextBox") _
                        Or _item.GetType().ToString.Equals("System.Windows.Forms.ComboBox")) _
                        AndAlso _item.Text <> "" Then
                            Return True
                        End If
                    Next
                    ' Skips the top-level scan below for GroupBox entries, whose children have
                    ' already been checked.
                    Continue For
                End If
                For Each _item As Windows.Forms.Control In Me.Controls
                    If (_item.GetType().ToString.Equals("System.Windows.Forms.TextBox") _
                    Or _item.GetType().ToString.Equals("System.Windows.Forms.ComboBox")) _
                    AndAlso _item.Text <> "" Then
                        Return True
                    End If
                Next

            Next
            Return False
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot))
        End Try


    End Function

#End Region

#Region "Events TabControl"

    ''' <summary>
    ''' Each season combo rebuilds its item list and its own code array just before the list opens,
    ''' so seasons added in the database show up without reopening the form.
    ''' </summary>
    Private Sub _cmbStagioneOMB_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbStagioneOMB.DropDown
        caricaComboStagioni(sender, _codiciStagioniOMB)
    End Sub
    Private Sub _cmbStagioneCAB_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbStagioneCAB.DropDown
        caricaComboStagioni(sender, _codiciStagioniCAB)
    End Sub
    Private Sub _cmbStagioneSIT_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbStagioneSIT.DropDown
        caricaComboStagioni(sender, _codiciStagioniSIT)
    End Sub
    Private Sub _cmbStagioneACC_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbStagioneACC.DropDown
        caricaComboStagioni(sender, _codiciStagioniACC)
    End Sub
    Private Sub _cmbStagioneING_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbStagioneING.DropDown
        caricaComboStagioni(sender, _codiciStagioniING)
    End Sub
    Private Sub _cmbStagioneLET_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbStagioneLET.DropDown
        caricaComboStagioni(sender, _codiciStagioniLET)
    End Sub

#Region "Operazioni comuni"

    ''' <summary>
    ''' Questo metodo carica la combo delle stagioni basandosi sulle stagioni attivate per gli ombrelloni, le cabine, i lettini, gli ingressi.
    ''' Carica inoltre la matrice dei codici corrispondente alla matrice delle denominazioni, 1:1.
    ''' </summary>
    ''' <param name="cmbToLoad">combo da caricare</param>
    ''' <param name="matriceCodici">Matrice dei codici delle stagioni</param>
    ''' <remarks></remarks>
    Private Sub caricaComboStagioni(ByRef cmbToLoad As ComboBox, ByRef matriceCodici() As String)
        Dim cmd As SqlCommand
        cmd = Nothing
        ' The array is reset before the Try, so even when the query fails it holds exactly {""},
        ' matching the blank item.
        matriceCodici = Nothing
        aggiungiElementoMatriceStringhe(matriceCodici)
        matriceCodici(0) = ""
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.SpiaggiaRetail)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_STAGIONI"
                .CommandType = CommandType.StoredProcedure
                ' The procedure takes a @prefx filter, always sent as an empty string of declared
                ' size 100.
                AddParameter(cmd, "@prefx", ParameterDirection.Input, "", SqlDbType.NVarChar, 100)
                cmbToLoad.Items.Clear()
                cmbToLoad.Items.Add("")
            End With
            ' Columns are read by name; each CODICE is assigned to a String slot, so a NULL code
            ' would fail the conversion and end the load at that row, which leaves the combo and
            ' array filled only up to the row before.
            Dim r As SqlDataReader = cmd.ExecuteReader
            While r.Read()
                WriteOnComboBox(cmbToLoad, r.Item("DENOMINAZIONE"))
                aggiungiElementoMatriceStringhe(matriceCodici)
                ' The slot just added is always the last one, so array index and combo index stay
                ' aligned row by row.
                matriceCodici(UBound(matriceCodici)) = r.Item("CODICE")
            End While
            r.Close()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot))
        Finally
            CheckConnection(_conn)
        End Try
    End Sub
    ''' <summary>
    ''' Restituisce l'indice del settore degli ombrelloni selezionato dal frontend
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getNumeroSettoreOMB() As Integer
        Dim ris As Integer

        ' Defaults to 1 when no sector radio is checked; otherwise the first checked button in the
        ' order 1 to 5 decides, giving a value from 1 to 5.
        ris = 1
        If _rdbSettore1OMB.Checked Then
            ris = 1
        ElseIf _rdbSettore2OMB.Checked Then
            ris = 2
        ElseIf _rdbSettore3OMB.Checked Then
            ris = 3
        ElseIf _rdbSettore4OMB.Checked Then
            ris = 4
        ElseIf _rdbSettore5OMB.Checked Then
            ris = 5
        End If

        Return ris

    End Function
    ''' <summary>
    ''' Restituisce l'indice del settore delle cabine selezionato dal frontend
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getNumeroSettoreCAB() As Integer
        Dim ris As Integer

        ' Same rule as the OMB version: 1 when nothing is checked, otherwise the first checked of
        ' 1 to 5.
        ris = 1
        If _rdbSettore1CAB.Checked Then
            ris = 1
        ElseIf _rdbSettore2CAB.Checked Then
            ris = 2
        ElseIf _rdbSettore3CAB.Checked Then
            ris = 3
        ElseIf _rdbSettore4CAB.Checked Then
            ris = 4
        ElseIf _rdbSettore5CAB.Checked Then
            ris = 5
        End If

        Return ris

    End Function
    ''' <summary>
    ''' Restituisce l'indice del settore dei siti selezionato dal frontend
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getNumeroSettoreSIT() As Integer
        Dim ris As Integer

        ' Same rule as the OMB version, applied to the SIT radio buttons.
        ris = 1
        If _rdbSettore1SIT.Checked Then
            ris = 1
        ElseIf _rdbSettore2SIT.Checked Then
            ris = 2
        ElseIf _rdbSettore3SIT.Checked Then
            ris = 3
        ElseIf _rdbSettore4SIT.Checked Then
            ris = 4
        ElseIf _rdbSettore5SIT.Checked Then
            ris = 5
        End If

        Return ris

    End Function

#End Region

#Region "Specifiche per l'oggetto Accessori"

    ''' <summary>
    ''' Rebuilds the accessory list and _codiciAccessoriACC each time the list is about to open.
    ''' </summary>
    Private Sub _cmbAccessorioACC_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbAccessorioACC.DropDown
        caricaComboAccessori(sender, _codiciAccessoriACC)
    End Sub
    ''' <summary>
    ''' Same scheme as caricaComboStagioni, using SP_SELECT_ACCESSORI and the same DENOMINAZIONE and
    ''' CODICE columns, with the blank item and "" code in slot 0.
    ''' </summary>
    Private Sub caricaComboAccessori(ByRef cmbToLoad As ComboBox, ByRef matriceCodici() As String)
        Dim cmd As SqlCommand
        cmd = Nothing
        matriceCodici = Nothing
        aggiungiElementoMatriceStringhe(matriceCodici)
        matriceCodici(0) = ""
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.SpiaggiaRetail)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_ACCESSORI"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@prefx", ParameterDirection.Input, "", SqlDbType.NVarChar, 100)
                cmbToLoad.Items.Clear()
                cmbToLoad.Items.Add("")
            End With
            Dim r As SqlDataReader = cmd.ExecuteReader
            While r.Read()
                WriteOnComboBox(cmbToLoad, r.Item("DENOMINAZIONE"))
                aggiungiElementoMatriceStringhe(matriceCodici)
                matriceCodici(UBound(matriceCodici)) = r.Item("CODICE")
            End While
            r.Close()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot))
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

#End Region

#End Region

#Region "Get Prezzi"
    ''' <summary>
    ''' Reloads every price box, not only the one on the current page, so a single change makes five
    ''' or six database calls, each opening and closing the connection. Any price the user has typed
    ''' but not saved is overwritten.
    ''' </summary>
    Public Sub aggiornaDati()
        _txtPrezzoOMB.Text = getPrezzoOmbrellone.ToString()
        _txtPrezzoCAB.Text = getPrezzoCabina.ToString
        _txtPrezzoSIT.Text = getPrezzoSito.ToString
        _txtPrezzoACC.Text = getPrezzoAccessorio.ToString
        Dim pIng As prezziIngresso
        pIng = getPrezzoIngresso()
        ' The Decimal fields of the structures are converted implicitly to text, as ToString does
        ' for the single prices above.
        _txtPrezzoInteroING.Text = pIng.prezzoIntero
        _txtPrezzoRidottoING.Text = pIng.prezzoRidotto
        Dim pLet As prezziLettini
        pLet = getPrezzoLettino()
        _txtPrezzoInteroLET.Text = pLet.prezzoIntero
        _txtPrezzoRidottoLET.Text = pLet.prezzoRidotto

    End Sub
    ''' <summary>
    ''' Wired to all six season combos, the accessory combo and the fifteen sector radio buttons.
    ''' Switching a radio raises CheckedChanged on both the button being unchecked and the one being
    ''' checked, so one click reloads the prices twice.
    ''' </summary>
    Private Sub _cmbStagioneOMB_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbStagioneOMB.SelectedIndexChanged, _cmbStagioneCAB.SelectedIndexChanged, _cmbStagioneSIT.SelectedIndexChanged, _cmbStagioneLET.SelectedIndexChanged, _cmbStagioneING.SelectedIndexChanged, _cmbStagioneACC.SelectedIndexChanged, _cmbAccessorioACC.SelectedIndexChanged, _rdbSettore5OMB.CheckedChanged, _rdbSettore5CAB.CheckedChanged, _rdbSettore4OMB.CheckedChanged, _rdbSettore3OMB.CheckedChanged, _rdbSettore2OMB.CheckedChanged, _rdbSettore1OMB.CheckedChanged, _rdbSettore5SIT.CheckedChanged, _rdbSettore4SIT.CheckedChanged, _rdbSettore3SIT.CheckedChanged, _rdbSettore4CAB.CheckedChanged, _rdbSettore3CAB.CheckedChanged, _rdbSettore2CAB.CheckedChanged, _rdbSettore2SIT.CheckedChanged, _rdbSettore1CAB.CheckedChanged, _rdbSettore1SIT.CheckedChanged
        aggiornaDati()
    End Sub

    Private Function getPrezzoOmbrellone() As Decimal
        Dim ris As Decimal
        Dim cmd As SqlCommand
        Dim cs As String

        ris = 0
        cmd = Nothing
        cs = ""
        ' SelectedIndex -1 (nothing chosen) and 0 (blank item) both give "". A positive index
        ' exists only after a DropDown has built the array, so the lookup stays within its bounds.
        If (_cmbStagioneOMB.SelectedIndex > -1) Then cs = _codiciStagioniOMB(_cmbStagioneOMB.SelectedIndex)

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.SpiaggiaRetail)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = SPGETPREZZOOMBRELLONESPIAGGIA
                .CommandType = CommandType.StoredProcedure
                ' The sector is sent as an int and the season code as nchar(16); the price comes
                ' back in the Float output @prezzo.
                AddParameter(cmd, "@coloresettore", ParameterDirection.Input, getNumeroSettoreOMB, SqlDbType.Int)
                AddParameter(cmd, "@codicestagione", ParameterDirection.Input, cs, SqlDbType.NChar, 16)
                Dim prezzo As SqlParameter
                ' The "" given as the initial value of the output parameter is replaced when
                ' ExecuteNonQuery returns.
                prezzo = AddParameter(cmd, "@prezzo", ParameterDirection.Output, "", SqlDbType.Float)
                cmd.ExecuteNonQuery()
                ' A SQL NULL output arrives as DBNull.Value, which is not Nothing. It is skipped
                ' and the method returns 0.
                ' Otherwise the Float output, a Double, is converted implicitly to Decimal.
                If Not IsNothing(prezzo.Value) AndAlso Not IsDBNull(prezzo.Value) Then
                    ris = prezzo.Value
                End If
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot))
        Finally
            CheckConnection(_conn)
        End Try
        ' Returns 0 both for a missing price and after an error, which has already been shown by
        ' then.
        Return ris

    End Function
    Private Function getPrezzoCabina() As Decimal
        Dim ris As Decimal
        Dim cmd As SqlCommand
        Dim cs As String

        ris = 0
        cmd = Nothing
        cs = ""
        ' Same mapping as for umbrellas, using the cabin season combo and its code array.
        If (_cmbStagioneCAB.SelectedIndex > -1) Then cs = _codiciStagioniCAB(_cmbStagioneCAB.SelectedIndex)

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.SpiaggiaRetail)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = SPGETPREZZOCABINASPIAGGIA
                .CommandType = CommandType.StoredProcedure
                ' Same parameters as the umbrella query, with the sector taken from the CAB radio
                ' buttons.
                AddParameter(cmd, "@coloresettore", ParameterDirection.Input, getNumeroSettoreCAB, SqlDbType.Int)
                AddParameter(cmd, "@codicestagione", ParameterDirection.Input, cs, SqlDbType.NChar, 16)
                Dim prezzo As SqlParameter
                prezzo = AddParameter(cmd, "@prezzo", ParameterDirection.Output, "", SqlDbType.Float)
                cmd.ExecuteNonQuery()
                If Not IsNothing(prezzo.Value) AndAlso Not IsDBNull(prezzo.Value) Then
                    ris = prezzo.Value
                End If
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot))
        Finally
            CheckConnection(_conn)
        End Try
        Return ris

    End Function
    Private Function getPrezzoSito() As Decimal
        Dim ris As Decimal
        Dim cmd As SqlCommand
        Dim cs As String

        ris = 0
        cmd = Nothing
        cs = ""
        ' Same mapping as for umbrellas, using the site season combo and its code array.
        If (_cmbStagioneSIT.SelectedIndex > -1) Then cs = _codiciStagioniSIT(_cmbStagioneSIT.SelectedIndex)

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.SpiaggiaRetail)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = SPGETPREZZOSITOSPIAGGIA
                .CommandType = CommandType.StoredProcedure
                ' Same parameters as the umbrella query, with the sector taken from the SIT radio
                ' buttons.
                AddParameter(cmd, "@coloresettore", ParameterDirection.Input, getNumeroSettoreSIT, SqlDbType.Int)
                AddParameter(cmd, "@codicestagione", ParameterDirection.Input, cs, SqlDbType.NChar, 16)
                Dim prezzo As SqlParameter
                prezzo = AddParameter(cmd, "@prezzo", ParameterDirection.Output, "", SqlDbType.Float)
                cmd.ExecuteNonQuery()
                If Not IsNothing(prezzo.Value) AndAlso Not IsDBNull(prezzo.Value) Then
                    ris = prezzo.Value
                End If
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot))
        Finally
            CheckConnection(_conn)
        End Try
        Return ris

    End Function
    Private Function getPrezzoAccessorio() As Decimal
        Dim ris As Decimal
        Dim cmd As SqlCommand
        Dim cs, ca As String

        ris = 0
        cmd = Nothing
        cs = ""
        ' The season and the accessory are mapped independently, so a price can be requested for
        ' an accessory with season code "".
        If (_cmbStagioneACC.SelectedIndex > -1) Then cs = _codiciStagioniACC(_cmbStagioneACC.SelectedIndex)
        ca = ""
        If (_cmbAccessorioACC.SelectedIndex > -1) Then ca = _codiciAccessoriACC(_cmbAccessorioACC.SelectedIndex)

        ' Without an accessory code, including the blank item 0, no query runs and the price stays
        ' 0.
        If Not ca = "" Then

            Try
                If IsNothing(_conn) Then
                    _conn = New SqlConnection
                End If
                _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.SpiaggiaRetail)
                _conn.Open()
                cmd = _conn.CreateCommand
                With cmd
                    .CommandText = SPGETPREZZOACCESSORIOSPIAGGIA
                    .CommandType = CommandType.StoredProcedure
                    ' The accessory code takes the place of the sector: both codes are sent as
                    ' nchar(16).
                    AddParameter(cmd, "@codiceaccessorio", ParameterDirection.Input, ca, SqlDbType.NChar, 16)
                    AddParameter(cmd, "@codicestagione", ParameterDirection.Input, cs, SqlDbType.NChar, 16)
                    Dim prezzo As SqlParameter
                    prezzo = AddParameter(cmd, "@prezzo", ParameterDirection.Output, "", SqlDbType.Float)
                    cmd.ExecuteNonQuery()
                    If Not IsNothing(prezzo.Value) AndAlso Not IsDBNull(prezzo.Value) Then
                        ris = prezzo.Value
                    End If
                End With
            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot))
            Finally
                CheckConnection(_conn)
            End Try

        End If

        Return ris

    End Function
    ''' <summary>
    ''' Reads the full and reduced prices in one call; each output is checked for DBNull separately,
    ''' so one NULL leaves only that field at 0.
    ''' </summary>
    Private Function getPrezzoIngresso() As prezziIngresso
        Dim ris As prezziIngresso
        Dim cmd As SqlCommand
        Dim cs As String

        ris.prezzoIntero = 0
        ris.prezzoRidotto = 0
        cmd = Nothing
        cs = ""
        ' Same season mapping as the other getters, using the ING combo.
        If (_cmbStagioneING.SelectedIndex > -1) Then cs = _codiciStagioniING(_cmbStagioneING.SelectedIndex)

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.SpiaggiaRetail)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = SPGETPREZZOINGRESSOSPIAGGIA
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@codicestagione", ParameterDirection.Input, cs, SqlDbType.NChar, 16)
                Dim prezzoI As SqlParameter
                Dim prezzoR As SqlParameter
                prezzoI = AddParameter(cmd, "@prezzointero", ParameterDirection.Output, "", SqlDbType.Float)
                prezzoR = AddParameter(cmd, "@prezzoridotto", ParameterDirection.Output, "", SqlDbType.Float)
                cmd.ExecuteNonQuery()
                If Not IsNothing(prezzoI.Value) AndAlso Not IsDBNull(prezzoI.Value) Then
                    ris.prezzoIntero = prezzoI.Value
                End If
                If Not IsNothing(prezzoR.Value) AndAlso Not IsDBNull(prezzoR.Value) Then
                    ris.prezzoRidotto = prezzoR.Value
                End If
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot))
        Finally
            CheckConnection(_conn)
        End Try
        Return ris

    End Function
    ''' <summary>
    ''' Same shape as getPrezzoIngresso, using the LET season combo and the lettino procedure.
    ''' </summary>
    Private Function getPrezzoLettino() As prezziLettini
        Dim ris As prezziLettini
        Dim cmd As SqlCommand
        Dim cs As String

        ris.prezzoIntero = 0
        ris.prezzoRidotto = 0
        cmd = Nothing
        cs = ""
        If (_cmbStagioneLET.SelectedIndex > -1) Then cs = _codiciStagioniLET(_cmbStagioneLET.SelectedIndex)

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.SpiaggiaRetail)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = SPGETPREZZOLETTINOSPIAGGIA
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@codicestagione", ParameterDirection.Input, cs, SqlDbType.NChar, 16)
                Dim prezzoI As SqlParameter
                Dim prezzoR As SqlParameter
                prezzoI = AddParameter(cmd, "@prezzointero", ParameterDirection.Output, "", SqlDbType.Float)
                prezzoR = AddParameter(cmd, "@prezzoridotto", ParameterDirection.Output, "", SqlDbType.Float)
                cmd.ExecuteNonQuery()
                If Not IsNothing(prezzoI.Value) AndAlso Not IsDBNull(prezzoI.Value) Then
                    ris.prezzoIntero = prezzoI.Value
                End If
                If Not IsNothing(prezzoR.Value) AndAlso Not IsDBNull(prezzoR.Value) Then
                    ris.prezzoRidotto = prezzoR.Value
                End If
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot))
        Finally
            CheckConnection(_conn)
        End Try
        Return ris

    End Function

    ''' <summary>
    ''' The page index decides which setter runs, so indices 0 to 5 must match the designer order of
    ''' the _tbcOggetti pages; any other index does nothing. The setter runs only when CheckIsEmpty
    ''' reports no problem, and the boxes are not reloaded afterwards.
    ''' </summary>
    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Select Case _tbcOggetti.SelectedIndex
            Case 0
                '* Ombrelloni
                If Not CheckIsEmpty() Then setPrezzoOmbrellone()
            Case 1
                '* Cabine
                If Not CheckIsEmpty() Then setPrezzoCabina()
            Case 2
                '* Siti
                If Not CheckIsEmpty() Then setPrezzoSito()
            Case 3
                '* Accessori
                If Not CheckIsEmpty() Then setPrezzoAccessorio()
            Case 4
                '* Ingressi
                If Not CheckIsEmpty() Then setPrezzoIngresso()
            Case 5
                '* Lettini
                If Not CheckIsEmpty() Then setPrezzoLettino()
        End Select

    End Sub
    ''' <summary>
    ''' Saves the umbrella price for the chosen season and sector. The season itself is not
    ''' validated, so with none chosen the code "" is sent.
    ''' </summary>
    Private Sub setPrezzoOmbrellone()
        Dim cmd As SqlCommand
        Dim cs As String

        cmd = Nothing
        cs = ""
        If (_cmbStagioneOMB.SelectedIndex > -1) Then cs = _codiciStagioniOMB(_cmbStagioneOMB.SelectedIndex)

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.SpiaggiaRetail)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = SPSETPREZZOOMBRELLONESPIAGGIA
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@coloresettore", ParameterDirection.Input, getNumeroSettoreOMB, SqlDbType.Int)
                AddParameter(cmd, "@codicestagione", ParameterDirection.Input, cs, SqlDbType.NChar, 16)
                ' CType converts the text with the current culture; CheckIsEmpty has already
                ' required IsNumeric, so in normal use the conversion succeeds. The Decimal is
                ' then sent as a Float parameter.
                AddParameter(cmd, "@prezzo", ParameterDirection.Input, CType(_txtPrezzoOMB.Text, Decimal), SqlDbType.Float)
                cmd.ExecuteNonQuery()
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot))
        Finally
            CheckConnection(_conn)
        End Try
    End Sub
    ''' <summary>
    ''' Same as setPrezzoOmbrellone, using the cabin combo, CAB sector and _txtPrezzoCAB.
    ''' </summary>
    Private Sub setPrezzoCabina()
        Dim cmd As SqlCommand
        Dim cs As String

        cmd = Nothing
        cs = ""
        If (_cmbStagioneCAB.SelectedIndex > -1) Then cs = _codiciStagioniCAB(_cmbStagioneCAB.SelectedIndex)

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.SpiaggiaRetail)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = SPSETPREZZOCABINASPIAGGIA
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@coloresettore", ParameterDirection.Input, getNumeroSettoreCAB, SqlDbType.Int)
                AddParameter(cmd, "@codicestagione", ParameterDirection.Input, cs, SqlDbType.NChar, 16)
                AddParameter(cmd, "@prezzo", ParameterDirection.Input, CType(_txtPrezzoCAB.Text, Decimal), SqlDbType.Float)
                cmd.ExecuteNonQuery()
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot))
        Finally
            CheckConnection(_conn)
        End Try
    End Sub
    ''' <summary>
    ''' Same as setPrezzoOmbrellone, using the site combo, SIT sector and _txtPrezzoSIT.
    ''' </summary>
    Private Sub setPrezzoSito()
        Dim cmd As SqlCommand
        Dim cs As String

        cmd = Nothing
        cs = ""
        If (_cmbStagioneSIT.SelectedIndex > -1) Then cs = _codiciStagioniSIT(_cmbStagioneSIT.SelectedIndex)

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.SpiaggiaRetail)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = SPSETPREZZOSITOSPIAGGIA
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@coloresettore", ParameterDirection.Input, getNumeroSettoreSIT, SqlDbType.Int)
                AddParameter(cmd, "@codicestagione", ParameterDirection.Input, cs, SqlDbType.NChar, 16)
                AddParameter(cmd, "@prezzo", ParameterDirection.Input, CType(_txtPrezzoSIT.Text, Decimal), SqlDbType.Float)
                cmd.ExecuteNonQuery()
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot))
        Finally
            CheckConnection(_conn)
        End Try
    End Sub
    ''' <summary>
    ''' CheckIsEmpty tests the accessory combo's Text, while the code sent here comes from
    ''' SelectedIndex; when the two disagree, the code sent is "".
    ''' </summary>
    Private Sub setPrezzoAccessorio()
        Dim cmd As SqlCommand
        Dim cs, ca As String

        cmd = Nothing
        cs = ""
        If (_cmbStagioneACC.SelectedIndex > -1) Then cs = _codiciStagioniACC(_cmbStagioneACC.SelectedIndex)
        ca = ""
        If (_cmbAccessorioACC.SelectedIndex > -1) Then ca = _codiciAccessoriACC(_cmbAccessorioACC.SelectedIndex)

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.SpiaggiaRetail)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = SPSETPREZZOACCESSORIOSPIAGGIA
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@codiceaccessorio", ParameterDirection.Input, ca, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codicestagione", ParameterDirection.Input, cs, SqlDbType.NChar, 16)
                AddParameter(cmd, "@prezzo", ParameterDirection.Input, CType(_txtPrezzoACC.Text, Decimal), SqlDbType.Float)
                cmd.ExecuteNonQuery()
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot))
        Finally
            CheckConnection(_conn)
        End Try
    End Sub
    ''' <summary>
    ''' Sends both entrance prices in one call; each text is converted to Decimal separately.
    ''' </summary>
    Private Sub setPrezzoIngresso()
        Dim cmd As SqlCommand
        Dim cs As String

        cmd = Nothing
        cs = ""
        If (_cmbStagioneING.SelectedIndex > -1) Then cs = _codiciStagioniING(_cmbStagioneING.SelectedIndex)

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.SpiaggiaRetail)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = SPSETPREZZOINGRESSOSPIAGGIA
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@codicestagione", ParameterDirection.Input, cs, SqlDbType.NChar, 16)
                AddParameter(cmd, "@prezzointero", ParameterDirection.Input, CType(_txtPrezzoInteroING.Text, Decimal), SqlDbType.Float)
                AddParameter(cmd, "@prezzoridotto", ParameterDirection.Input, CType(_txtPrezzoRidottoING.Text, Decimal), SqlDbType.Float)
                cmd.ExecuteNonQuery()
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot))
        Finally
            CheckConnection(_conn)
        End Try
    End Sub
    ''' <summary>
    ''' Same as setPrezzoIngresso, using the LET combo and price boxes.
    ''' </summary>
    Private Sub setPrezzoLettino()
        Dim cmd As SqlCommand
        Dim cs As String

        cmd = Nothing
        cs = ""
        If (_cmbStagioneLET.SelectedIndex > -1) Then cs = _codiciStagioniLET(_cmbStagioneLET.SelectedIndex)

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.SpiaggiaRetail)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = SPSETPREZZOLETTINOSPIAGGIA
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@codicestagione", ParameterDirection.Input, cs, SqlDbType.NChar, 16)
                AddParameter(cmd, "@prezzointero", ParameterDirection.Input, CType(_txtPrezzoInteroLET.Text, Decimal), SqlDbType.Float)
                AddParameter(cmd, "@prezzoridotto", ParameterDirection.Input, CType(_txtPrezzoRidottoLET.Text, Decimal), SqlDbType.Float)
                cmd.ExecuteNonQuery()
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot))
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the current page's input is not fit to save and shows one message for the
    ''' first problem found. Accessori checks the accessory before the price, and Ingressi and
    ''' Lettini check the full price before the reduced one. IsNumeric follows the current culture,
    ''' so text such as "" or "abc" fails while "12.50" or "12,50" can pass depending on the
    ''' culture.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean
        Try

            Select Case _tbcOggetti.SelectedIndex
                Case 0
                    If Not IsNumeric(_txtPrezzoOMB.Text) Then
                        MSG_INFO(_DG("06090503"))
                        Return True
                    End If
                Case 1
                    If Not IsNumeric(_txtPrezzoCAB.Text) Then
                        MSG_INFO(_DG("06090505"))
                        Return True
                    End If
                Case 2
                    If Not IsNumeric(_txtPrezzoSIT.Text) Then
                        MSG_INFO(_DG("06090507"))
                        Return True
                    End If
                Case 3
                    If _cmbAccessorioACC.Text = "" Then
                        MSG_INFO(_DG("06090509"))
                        Return True
                    End If
                    If Not IsNumeric(_txtPrezzoACC.Text) Then
                        MSG_INFO(_DG("06090511"))
                        Return True
                    End If
                Case 4
                    If Not IsNumeric(_txtPrezzoInteroING.Text) Then
                        MSG_INFO(_DG("06090513"))
                        Return True
                    End If
                    If Not IsNumeric(_txtPrezzoRidottoING.Text) Then
                        MSG_INFO(_DG("06090515"))
                        Return True
                    End If
                Case 5
                    If Not IsNumeric(_txtPrezzoInteroLET.Text) Then
                        MSG_INFO(_DG("06090517"))
                        Return True
                    End If
                    If Not IsNumeric(_txtPrezzoRidottoLET.Text) Then
                        MSG_INFO(_DG("06090519"))
                        Return True
                    End If
            End Select
            ' Reached when the page's checks pass or when the page index is outside 0 to 5.
            Return False
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot))
        End Try
    End Function

#End Region

#Region "Matrici"

    ''' <summary>
    ''' Questo metodo aggiunge un elemento ad una matrice di stringhe
    ''' </summary>
    ''' <param name="matriceStringhe">Matrice di stringhe da manipolare</param>
    ''' <remarks></remarks>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)
        ' Grows the array by one empty slot: Nothing becomes a one-element array, and an array
        ' with upper bound 2 becomes upper bound 3, keeping the three existing values.
        Dim numeroElementi As Integer

        numeroElementi = 0
        If Not IsNothing(matriceStringhe) Then
            numeroElementi = UBound(matriceStringhe) + 1
        End If

        ReDim Preserve matriceStringhe(numeroElementi)

    End Sub
    ''' <summary>
    ''' Questo metodo rimuove un elemento in base all'indice da una matrice di stringhe
    ''' </summary>
    ''' <param name="matriceStringhe">Matrice di stringhe da manipolare</param>
    ''' <param name="indiceElemento">Indice dell'elemento da rimuovere</param>
    ''' <remarks></remarks>
    Private Sub rimuoviElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal indiceElemento As Integer)
        ' Shifts later elements one place left over the removed one, then shrinks the array.
        ' Removing index 1 from a, b, c gives a, c; removing the only element sets the array to
        ' Nothing, and an index outside the bounds leaves the array unchanged.
        Dim contatore As Integer

        If Not IsNothing(matriceStringhe) Then
            If indiceElemento > -1 And indiceElemento <= UBound(matriceStringhe) Then
                If UBound(matriceStringhe) > 0 Then
                    For contatore = indiceElemento To UBound(matriceStringhe) - 1 Step 1
                        matriceStringhe(contatore) = matriceStringhe(contatore + 1)
                    Next
                    ReDim Preserve matriceStringhe(UBound(matriceStringhe) - 1)
                Else
                    matriceStringhe = Nothing
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Questo metodo ricerca un elemento nella matrice e restituisce l'indice di trovata
    ''' </summary>
    ''' <param name="matriceStringhe">Matrice di stringhe contenente l'elemento</param>
    ''' <param name="elementoDaCercare">Elemento da ricercare</param>
    ''' <returns>Restituisce l'indice della cella contenente l'elemento passato come parametro, 
    ''' altrimenti -1 in caso non si sia trovato l'elemento</returns>
    ''' <remarks></remarks>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal elementoDaCercare As String) As Integer
        ' Linear search that returns the first matching index, or -1 when the array is Nothing or
        ' has no match. VB string equality treats Nothing as "", so searching for "" also matches
        ' an unfilled slot.
        Dim indiceCella As Integer
        Dim contatore As Integer

        indiceCella = -1

        If Not IsNothing(matriceStringhe) Then
            For contatore = 0 To UBound(matriceStringhe) Step 1
                If matriceStringhe(contatore) = elementoDaCercare Then
                    indiceCella = contatore
                    Exit For
                End If
            Next
        End If

        Return indiceCella

    End Function

#End Region

    ''' <summary>
    ''' Full and reduced entrance prices returned together by getPrezzoIngresso; both fields start
    ''' at 0.
    ''' </summary>
    Public Structure prezziIngresso
        Dim prezzoIntero As Decimal
        Dim prezzoRidotto As Decimal
    End Structure

    ''' <summary>
    ''' Full and reduced lettino prices returned together by getPrezzoLettino; both fields start at
    ''' 0.
    ''' </summary>
    Public Structure prezziLettini
        Dim prezzoIntero As Decimal
        Dim prezzoRidotto As Decimal
    End Structure

End Class
