' Lets the user enter an e-mail address and saves it for a supplier code through a stored
' procedure. On construction, Init reads the resizable flag from Mail.xml, SetForms attaches the
' form to its MDI container, and RidisegnaForm places the embedded mail control using coordinates
' from the same XML, scaled to the screen resolution. Each timer tick asks _schermo for the
' resolution again, and its ChangedScreenResolution event reruns the layout. Init and
' RidisegnaForm report failure by setting a ByRef errCode to -1 instead of throwing, and the
' constructor turns that into an error message.
Imports ElriTor
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.GestioneDB

Public Class InserisciIndirizzoMail

    Private Const MSGPREFX As String = "0701"

    Private Const NESSUN_ERRORE As Integer = 0


    ''' <summary>
    ''' Built as a field initializer, before any constructor body runs, from a path relative to the
    ''' working directory; every XPath lookup on the form reads this one handler.
    ''' </summary>
    Private _handFileXml As ElriTor.SostitutoHandlerXml = New ElriTor.SostitutoHandlerXml("..\..\Configs\Mail.xml")
    ''' <summary>
    ''' WithEvents lets _schermo_ChangedScreenResolution be bound through its Handles clause.
    ''' </summary>
    Friend WithEvents _schermo As New ElriTor.Schermo

    Private _mdiContainer As Form
    Private _formCaller As Form
    Private _modOperate As ElriTor.Values.Modality
    'riferimento indirizzo e-mail
    Private _indirizzoMail As String

    Private _conn As SqlClient.SqlConnection
    Private _da As SqlClient.SqlDataAdapter
    Private _ds As New DataSet
    ''' <summary>
    ''' Shared by every control passed to ConfiguraControllo, so their tooltips all live in one
    ''' ToolTip component.
    ''' </summary>
    Private _tooltip As New ToolTip

    ''' <summary>
    ''' The form is attached only when a container is given; with Nothing it stays a top-level form
    ''' and remains hidden until the caller shows it.
    ''' </summary>
    Private Sub SetForms(ByVal caller As Form, ByVal fcontainer As Form)
        Try
            _formCaller = caller

            _mdiContainer = fcontainer
            If Not IsNothing(_mdiContainer) Then
                ' You need to tell the form which MDI container you want it to reside in
                Me.MdiParent = _mdiContainer
                Me.Visible = True
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Passing clean = False only moves the focus and leaves the inputs as they are; startObject is
    ''' typed Object, so Focus is resolved late at run time.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean Then ClearInput(Me)
        startObject.Focus()
    End Sub

    ''' <summary>
    ''' The two-argument constructor runs first, so the form is already built and laid out before
    ''' the modality is recorded.
    ''' </summary>
    Public Sub New(ByVal caller As Form, ByVal container As Form, ByVal use As ElriTor.Values.Modality)

        Me.New(caller, container)
        Try
            _modOperate = use
            Select Case _modOperate
                Case ElriTor.Values.Modality.NEW_OBJECT
                Case ElriTor.Values.Modality.MOD
                Case ElriTor.Values.Modality.NAVIGATION
                Case ElriTor.Values.Modality.DEL
                Case ElriTor.Values.Modality.SINC
            End Select

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Public Sub New(ByVal caller As Form, ByVal fcontainer As Form)
        ' Holds 0 unless Init or RidisegnaForm sets it to -1; a failed Init skips SetForms, but
        ' the layout still runs afterwards.
        Dim errCode As Short = NESSUN_ERRORE

        Try
            InitializeComponent()

            Init(errCode)
            Select Case errCode
                Case NESSUN_ERRORE
                    SetForms(caller, fcontainer)
                Case Else
                    VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_ON_INIT, True)
            End Select

            _schermo.getRisoluzioneSchermo()
            RidisegnaForm(errCode, _schermo.Schermo)
            'caricamento delle risorse, ricercate in base alla risoluzione, dopo che sono state definite
            'le dimensioni del form
            Select Case errCode
                Case Is <> NESSUN_ERRORE
                    VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_ON_RIDISEGNA_FORM, True)
            End Select

            CaricaTesti()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub Init(ByRef errCode As Int16)
        Try
            ' Boolean.Parse throws if the attribute is missing or is not "True" or "False" (case
            ' ignored), and the catch turns that into -1; "False" makes the border
            ' FixedToolWindow, so the user cannot resize the form.
            If Not (Boolean.Parse(_handFileXml.GetValue("//parametri/visuali[@nome='InserisciIndirizzoMail']/@resizable"))) Then Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Has no Try of its own, so a missing node, an unparsable number or a failed cast reaches
    ''' RidisegnaForm, which sets errCode to -1. A non-empty image is cast to PictureBox only for
    ''' the name _pcbIconSecurity and to Button for every other name.
    ''' </summary>
    Private Sub ConfiguraControllo(ByVal controllo As Control, ByVal nome As String, ByVal immagine As String)
        Dim tooltip As ToolTip = _tooltip

        ' Each value is read from the x, y, width and height nodes for the name and scaled by
        ' adattaPerRisoluzione against _schermo.Schermo, not against RidisegnaForm's resolution
        ' argument.
        controllo.Location = New Point(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/x/text()")), _schermo.Schermo), adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/y/text()")), _schermo.Schermo))
        controllo.Size = New Size(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/width/text()")), _schermo.Schermo), adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/height/text()")), _schermo.Schermo))
        If Not (immagine.Equals("")) Then
            If Not (nome.Equals("_pcbIconSecurity")) Then
                CType(controllo, Button).Image = Drawing.Image.FromFile(MakePathForImage(immagine, _schermo.Schermo))
            Else
                CType(controllo, PictureBox).Image = Drawing.Image.FromFile(MakePathForImage(immagine, _schermo.Schermo))
            End If
        End If

        tooltip.SetToolTip(controllo, _handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/tooltip/text()"))
        ' This XPath is not anchored under //parametri/controlli, so it matches the first
        ' controllo element with that name anywhere in the file; CType accepts "True", "False" or
        ' a numeric string.
        controllo.Enabled = CType(_handFileXml.GetValue("//controllo[@nome='" & nome & "']/@valid"), Boolean)
    End Sub

    Private Sub RidisegnaForm(ByRef errCode As Int16, ByVal resolution As ElriTor.Values.Risoluzione)
        Try
            Me.CenterToScreen()

            'Configurazione del controllo _ctrlInserisciMail
            ConfiguraControllo(Me._ctrlInserisciMail, "_ctrlInserisciMail", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_ctrlInserisciMail']/image/text()"))

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
    End Sub

    Private Sub _schermo_ChangedScreenResolution(ByVal sender As Object, ByVal args As ElriTor.ChangedScreenResolutionEventArgs) Handles _schermo.ChangedScreenResolution
        Dim errCode As Short = NESSUN_ERRORE

        Try
            ' The new resolution is stored first because ConfiguraControllo reads _schermo.Schermo
            ' when it scales positions and sizes.
            _schermo.Schermo = args.NewResolution
            RidisegnaForm(errCode, _schermo.Schermo)
            'caricamento delle risorse, ricercate in base alla risoluzione, dopo che sono state definite
            'le dimensioni del form
            Select Case errCode
                Case Is <> NESSUN_ERRORE
                    VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_ON_RIDISEGNA_FORM, True)
            End Select
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub orologio_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles orologio.Tick
        _schermo.getRisoluzioneSchermo()
    End Sub

    ''' <summary>
    ''' errCode is written only on failure, so the caller must start it at 0. The connection object
    ''' is reused between calls, and its connection string is assigned again on each call.
    ''' </summary>
    Public Sub InserisciMailFornitore(ByVal codiceFornitore As String, ByRef errCode As Short)
        Dim cmd As SqlClient.SqlCommand = Nothing
        Try
            Try
                If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection

                _conn.ConnectionString = getStringConnection(ElriTor.Values.Applicativo.DECISIONALE)
                _conn.Open()

                cmd = _conn.CreateCommand
                With cmd
                    .CommandText = "SP_UPDATE_INDIRIZZOMAIL_FORNITORE"
                    .CommandType = CommandType.StoredProcedure

                    AddParameter(cmd, "@code", ParameterDirection.Input, codiceFornitore, SqlDbType.NChar, 16)
                    ' The address is taken from _ctrlInserisciMail at call time and sent as
                    ' VarChar(100); the supplier code is sent as NChar(16).
                    AddParameter(cmd, "@mail", ParameterDirection.Input, _ctrlInserisciMail.Mail, SqlDbType.VarChar, 100)
                End With

                cmd.ExecuteNonQuery()
            Catch ex As Exception
                GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
                errCode = -1
            End Try
        Finally
            ' Runs on success and on failure alike, including when Open itself threw.
            CheckConnection(_conn)
        End Try

    End Sub

End Class
