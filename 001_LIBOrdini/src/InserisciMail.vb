' A user control that asks for an e-mail address inside a host dialog and hands it back through
' the Mail property. The constructor loads layout settings from an XML file, reads the screen
' resolution, and then places, sizes, labels and enables each control from that file through
' RidisegnaForm and ConfiguraControllo. A timer re-reads the resolution, and the
' ChangedScreenResolution handler runs the same layout pass again. Typing toggles the insert
' button. Insert saves the text and closes the parent form with OK, while cancel either clears the
' field or closes with Cancel.
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori

Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Data.SqlClient

Public Class InserisciMail
    Inherits System.Windows.Forms.UserControl

    Private Const MSGPREFX As String = "0702"
    Private Const NESSUN_ERRORE As Integer = 0

    Private _handFileXml As ElriTor.SostitutoHandlerXml
    ''' <summary>
    ''' WithEvents is required for the Handles clause on ChangedScreenResolution further down.
    ''' </summary>
    Friend WithEvents _schermo As ElriTor.Schermo
    ''' <summary>
    ''' Set to empty in the constructor, so Mail returns an empty string when the dialog is
    ''' cancelled.
    ''' </summary>
    Private _indirizzoMail As String
    Private _conn As SqlConnection
    Private _da As SqlDataAdapter
    Private _ds As DataSet
    ''' <summary>
    ''' A single ToolTip is shared by all controls, so each layout pass replaces the previous tip
    ''' instead of adding another.
    ''' </summary>
    Private _toolTip As New ToolTip

    Public Sub New()
        MyBase.New()

        Dim errCode As Short

        Try

            'CHIAMATA NECESSARIA PER PROGETTAZIONE WINDOWS FORM -  NON RIMUOVERE
            InitializeComponent()

            ' The relative path is resolved against the process's current working directory.
            _handFileXml = New ElriTor.SostitutoHandlerXml("..\..\Configs\Mail.xml")

            errCode = NESSUN_ERRORE

            _schermo = New ElriTor.Schermo
            _schermo.getRisoluzioneSchermo()

            ' errCode is passed ByRef, and RidisegnaForm sets it to -1 if any control fails to
            ' configure.
            Call RidisegnaForm(errCode, _schermo.Schermo)
            If Not errCode = NESSUN_ERRORE Then
                MSG_ERR(ERROR_ON_RIDISEGNA_FORM, True)
            End If

            _indirizzoMail = ""

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub RidisegnaForm(ByRef errCode As Short, ByVal resolution As ElriTor.Values.Risoluzione)
        Try

            ' Every setting is looked up by an XPath keyed on the control's name, and the image
            ' path comes from that control's image node.
            Call ConfiguraControllo(_txtIndirizzoMail, "_txtIndirizzoMail", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtIndirizzoMail']/image/text()"))
            Call ConfiguraControllo(_lblIndirizzoMail, "_lblIndirizzoMail", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblIndirizzoMail']/image/text()"))

            Call ConfiguraControllo(_bnInserisce, "_bnInserisce", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnInserisce']/image/text()"))
            Call ConfiguraControllo(_bnAnnulla, "_bnAnnulla", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnAnnulla']/image/text()"))

        Catch ex As Exception
            Call TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub

    Private Sub ConfiguraControllo(ByVal controllo As Control, ByVal nome As String, ByVal immagine As String)
        Dim toolTip As ToolTip = _toolTip
        Dim vecchiaImmagine As Image

        ' XML coordinates are scaled by adattaPerRisoluzione for the current resolution.
        ' Double.Parse throws on a missing or non-numeric node, and RidisegnaForm catches that and
        ' reports it through errCode.
        controllo.Location = New Point(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/x/text()")), _schermo.Schermo), adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/y/text()")), _schermo.Schermo))
        controllo.Size = New Size(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/width/text()")), _schermo.Schermo), adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/height/text()")), _schermo.Schermo))
        ' An empty image node leaves the control's current image untouched.
        If Not immagine.Equals("") Then
            If Not nome.Equals("_pcbIconSecurity") Then
                ' Every name except _pcbIconSecurity is cast to Button, and that one is cast to
                ' PictureBox.
                vecchiaImmagine = DirectCast(controllo, Button).Image
                DirectCast(controllo, Button).Image = Image.FromFile(MakePathForImage(immagine, _schermo.Schermo))
            Else
                vecchiaImmagine = DirectCast(controllo, PictureBox).Image
                DirectCast(controllo, PictureBox).Image = Image.FromFile(MakePathForImage(immagine, _schermo.Schermo))
            End If
            ' The replaced image is disposed only after the new one is assigned, which releases
            ' the old bitmap and the file lock Image.FromFile keeps.
            If vecchiaImmagine IsNot Nothing Then vecchiaImmagine.Dispose()
        End If
        controllo.Text = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/text/text()")
        toolTip.SetToolTip(controllo, _handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/tooltip/text()"))

        ' The valid attribute's string is converted implicitly to Boolean, so "True" or "False" is
        ' expected there.
        controllo.Enabled = _handFileXml.GetValue("//controllo[@nome='" & nome & "']/@valid")
    End Sub

    ''' <summary>
    ''' startObject is typed Object, so Focus is late-bound. Passing clean = False only moves the
    ''' focus.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)

        If clean = True Then
            _txtIndirizzoMail.Text = ""
        End If

        startObject.Focus()
    End Sub

    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            ' The button's two roles are told apart only by comparing its current text.
            If _bnAnnulla.Text.Equals(_DG("07020501")) Then
                Call Clear(_txtIndirizzoMail, True)
                _bnAnnulla.Text = _DG("07020502")
                _bnInserisce.Enabled = False
            Else
                ' This assumes the control is hosted on a form. A missing ParentForm throws here,
                ' and the Catch below handles it.
                Me.ParentForm.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.ParentForm.Close()
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub _txtIndirizzoMail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtIndirizzoMail.TextChanged
        Try
            ' Clearing the text disables insert but leaves the cancel button's text as it is.
            If _txtIndirizzoMail.Text.Length > 0 Then
                _bnAnnulla.Text = _DG("07020503")
                _bnInserisce.Enabled = True
            Else
                _bnInserisce.Enabled = False
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Try
            ' The address is stored before closing, so the caller can read Mail after the dialog
            ' returns.
            _indirizzoMail = _txtIndirizzoMail.Text
            Me.ParentForm.DialogResult = Windows.Forms.DialogResult.OK
            Me.ParentForm.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Public ReadOnly Property Mail() As String
        Get
            Return _indirizzoMail
        End Get
    End Property

    Private Sub orologio_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles orologio.Tick
        ' Each tick polls the resolution, and the relayout itself happens in the
        ' ChangedScreenResolution handler.
        Call _schermo.getRisoluzioneSchermo()
    End Sub
    Private Sub _schermo_ChangedScreenResolution(ByVal sender As Object, ByVal args As ElriTor.ChangedScreenResolutionEventArgs) Handles _schermo.ChangedScreenResolution
        Dim errCode As Short

        Try
            errCode = NESSUN_ERRORE

            ' The new resolution is stored first, because ConfiguraControllo scales with
            ' _schermo.Schermo rather than with the passed argument.
            _schermo.Schermo = args.NewResolution
            Call RidisegnaForm(errCode, _schermo.Schermo)

            If Not errCode = NESSUN_ERRORE Then
                MSG_ERR(ERROR_ON_RIDISEGNA_FORM, True)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

End Class
