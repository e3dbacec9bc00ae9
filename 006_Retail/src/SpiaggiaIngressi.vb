' Loads a set of five text values from the Retail database into this form, lets the user edit them
' and saves them back through a stored procedure. The constructor creates the Schermo object and
' the XML config reader first, because Init and RidisegnaForm read the config and the current
' screen resolution to size, place, enable and tooltip every control. It then sets the captions
' and fills the text boxes. The orologio timer calls getRisoluzioneSchermo on each tick, and the
' ChangedScreenResolution event from _schermo triggers a redraw. Both database methods reuse the
' _conn field and hand it to CheckConnection in their Finally blocks.
Imports ElriTor

Public Class SpiaggiaIngressi


#Region "Enum, Const, Strutture, Variabili"
  ''' <summary>
  ''' Error codes travel as ByRef Short arguments: 0 means success, and the helper methods set -1
  ''' when they catch an exception.
  ''' </summary>
  Private Const NESSUN_ERRORE As Integer = 0
  Private Const MSGPREFX As String = "0608"
  ''' <summary>
  ''' Created in the constructor from a relative config path. All layout, tooltip, image and enabled
  ''' values are read from it by XPath, so it must exist before Init and RidisegnaForm run.
  ''' </summary>
  Private _handFileXml As SostitutoHandlerXml
#End Region

#Region "Properties"
  ''' <summary>
  ''' Declared WithEvents so ChangedScreenResolution reaches its handler. Its Schermo property holds
  ''' the resolution passed to adattaPerRisoluzione and MakePathForImage.
  ''' </summary>
  Friend WithEvents _schermo As Schermo
  Private _mdiContainer As A010_Principale
  Private _formCaller As Form
#End Region

#Region "Variabili Private"
  Private _ds As New DataSet
  Private _da As SqlClient.SqlDataAdapter
  ''' <summary>
  ''' Created on the first database call and then reused; its connection string is assigned again
  ''' before each Open.
  ''' </summary>
  Private _conn As SqlClient.SqlConnection
  ''' <summary>
  ''' Set only by the three-argument constructor.
  ''' </summary>
  Private _modOperate As Values.Modality
  ''' <summary>
  ''' One ToolTip shared by every configured control; it is disposed in FormClosed.
  ''' </summary>
  Private _tt As New ToolTip
#End Region

#Region "Funzioni Private"

  ''' <summary>
  ''' Forces a full collection and waits for finalizers. A failure comes back as perrCode = -1
  ''' rather than an exception, and FormClosed turns that code into an exception.
  ''' </summary>
  Private Sub CleanGC(ByRef perrCode As Short)
    Try
      GC.Collect()
      GC.WaitForPendingFinalizers()
    Catch ex As Exception
      perrCode = -1
    End Try
  End Sub

  Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
    If clean Then
      Call ClearInput(Me)
    End If
    startObject.Focus()
  End Sub

  Private Sub SetForms(ByVal caller As Form, ByVal fcontainer As Form)
    Try
      _formCaller = caller
      _mdiContainer = fcontainer
      If Not IsNothing(_mdiContainer) Then
        Me.MdiParent = _mdiContainer
        Me.Visible = True
      End If
    Catch ex As Exception
      VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
    End Try
  End Sub

  ''' <summary>
  ''' Each lookup selects the controllo element whose nome attribute equals the given name.
  ''' Double.Parse throws if x, y, width or height is missing or not numeric, and the caller's Catch
  ''' then ends the whole redraw. A non-empty image casts the control to Button, so image entries
  ''' only work on buttons.
  ''' </summary>
  Private Sub ConfiguraControllo(ByVal controllo As Control, ByVal nome As String, ByVal immagine As String)
    Dim tt As ToolTip = _tt
    'carica la posizione, la larghezza e la altezza da xml
    controllo.Location = New Point(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/x/text()")), _schermo.Schermo), _
                                    adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/y/text()")), _schermo.Schermo))
    controllo.Size = New Size(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/width/text()")), _schermo.Schermo), _
                                adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/height/text()")), _schermo.Schermo))
    If Not immagine.Equals("") Then
      ' The old image is kept and disposed only after the new one is assigned, so the button never
      ' shows a disposed image.
      Dim vecchiaImmagine As System.Drawing.Image = CType(controllo, Button).Image
      CType(controllo, Button).Image = System.Drawing.Image.FromFile(MakePathForImage(immagine, _schermo.Schermo))
      If vecchiaImmagine IsNot Nothing Then vecchiaImmagine.Dispose()
    End If
    tt.SetToolTip(controllo, _handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/tooltip/text()"))
    ' The string attribute converts implicitly, so "True" or "False" is accepted. This path
    ' matches a controllo element anywhere in the document, not only under parametri/controlli.
    controllo.Enabled = _handFileXml.GetValue("//controllo[@nome='" & nome & "']/@valid")
  End Sub

  ''' <summary>
  ''' Sizes the form from its visuali entry, centres it, then configures twelve controls. An
  ''' exception stops at the failing control and leaves the later controls where the designer placed
  ''' them; errCode becomes -1.
  ''' </summary>
  Private Sub RidisegnaForm(ByRef errCode As Short, ByVal resolution As Values.Risoluzione)
    Try
      Me.Size = New Size(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/visuali[@nome='SpiaggiaIngressi']/width/text()")), _schermo.Schermo), _
                            adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/visuali[@nome='SpiaggiaIngressi']/height/text()")), _schermo.Schermo))
      Me.CenterToScreen()

      ' Layout is suspended so the twelve moves and resizes do not each start a layout pass.
      Me.SuspendLayout()

      ' The image value is read here and passed in; ConfiguraControllo applies it only when it is
      ' non-empty.
      Call ConfiguraControllo(_txtTelefono, "_txtTelefono", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtTelefono']/image/text()"))
      Call ConfiguraControllo(_lblTelefono, "_lblTelefono", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblTelefono']/image/text()"))
      Call ConfiguraControllo(_txtBagnino, "_txtBagnino", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtBagnino']/image/text()"))
      Call ConfiguraControllo(_lblBagnino, "_lblBagnino", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblBagnino']/image/text()"))
      Call ConfiguraControllo(_txtProvincia, "_txtProvincia", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtProvincia']/image/text()"))
      Call ConfiguraControllo(_lblProvincia, "_lblProvincia", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblProvincia']/image/text()"))
      Call ConfiguraControllo(_txtCitta, "_txtCitta", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtCitta']/image/text()"))
      Call ConfiguraControllo(_lblCitta, "_lblCitta", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblCitta']/image/text()"))
      Call ConfiguraControllo(_bnInserisce, "_bnInserisce", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnInserisce']/image/text()"))
      Call ConfiguraControllo(_bnAnnulla, "_bnAnnulla", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnAnnulla']/image/text()"))
      Call ConfiguraControllo(_txtNomeBagno, "_txtNomeBagno", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtNomeBagno']/image/text()"))
      Call ConfiguraControllo(_lblNomeBagno, "_lblNomeBagno", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblNomeBagno']/image/text()"))


      Me.ResumeLayout()

    Catch ex As Exception

      GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
      errCode = -1
    End Try
  End Sub

#End Region

#Region "New"

  ''' <summary>
  ''' The fields are created before InitializeComponent because Init and RidisegnaForm read them. A
  ''' failure in Init or RidisegnaForm shows a message, but construction goes on, so the form still
  ''' opens with its captions and data.
  ''' </summary>
  Public Sub New(ByVal caller As Form, Optional ByVal fcontainer As Form = Nothing)
    Dim errCode As Short
    ' Declared so that the Catch clause below, which names ex without As, reuses this local.
    Dim ex As Exception
    Try
      errCode = NESSUN_ERRORE
      _schermo = New Schermo
      _handFileXml = New SostitutoHandlerXml("..\..\Configs\SpiaggiaIngressi.xml")
      InitializeComponent()
      Call Init(errCode)
      Select Case errCode
        Case 0
        Case Else
          VisualizzazioneMessaggi.MSG_ERR(ERROR_ON_INIT, True)
      End Select
      ' Called after Init and before the redraw, so _schermo.Schermo holds the current resolution
      ' used for scaling.
      Call _schermo.getRisoluzioneSchermo()
      ' Reset because the same variable still carries the result from Init.
      errCode = NESSUN_ERRORE
      Call RidisegnaForm(errCode, _schermo.Schermo)
      Select Case errCode
        Case 0
        Case Else
          VisualizzazioneMessaggi.MSG_ERR(ERROR_ON_RIDISEGNA_FORM, True)
      End Select

      Call CaricaTesti()

      ' Runs last, once the text boxes exist and have been laid out.
      aggiornaDatiCorrenti()

    Catch ex
      VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
    End Try
  End Sub

    ''' <summary>
    ''' Sets the form title, labels and button captions from keys passed to _DG. The text boxes are
    ''' filled by aggiornaDatiCorrenti instead.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = _DG("06080001")
                ._lblTelefono.Text = _DG("06080002")
                ._lblBagnino.Text = _DG("06080003")
                ._lblProvincia.Text = _DG("06080004")
                ._lblCitta.Text = _DG("06080005")
                ._bnInserisce.Text = _DG("06080006")
                ._bnAnnulla.Text = _DG("06080007")
                ._lblNomeBagno.Text = _DG("06080008")
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Chains to the two-argument constructor first, so layout, captions and data are already
    ''' loaded before the mode is applied. The agg and cta modes enable _bnInserisce even when the
    ''' XML valid attribute disabled it; ins, vis and del keep the XML state.
    ''' </summary>
    Public Sub New(ByVal caller As Form, ByVal container As Form, ByVal use As Values.Modality)
        Me.New(caller, container)
        Try
            _modOperate = use
            Select Case _modOperate
                Case Values.Modality.agg
                    _bnInserisce.Enabled = True
                Case Values.Modality.ins
                Case Values.Modality.vis
                Case Values.Modality.del
                Case Values.Modality.cta
                    _bnInserisce.Enabled = True
            End Select
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

  ''' <summary>
  ''' A resizable attribute of "False" fixes the border as FixedToolWindow, and "True" keeps the
  ''' designer border. A missing or non-boolean value makes Boolean.Parse throw, which yields
  ''' errCode -1 and the ERROR_ON_INIT message.
  ''' </summary>
  Private Sub Init(ByRef errCode As Short)
    Try
      If Not Boolean.Parse(_handFileXml.GetValue("//parametri/visuali[@nome='SpiaggiaIngressi']/@resizable")) Then
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
      End If
    Catch ex As Exception
      GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
      errCode = -1
    End Try
  End Sub

#End Region

#Region "Funzioni inter"
  Private Sub LoadCombo(ByVal c As ComboBox, ByVal tb As DataTable)
    Dim r As DataRow
    Try
      c.Items.Clear()
      c.Items.Add("")
      For Each r In tb.Rows()
        WriteOnComboBox(c, r(0).ToString())
      Next
    Catch ex As Exception
      VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
    End Try
  End Sub
#End Region

#Region "Eventi"

  Private Sub _schermo_ChangedScreenResolution(ByVal sender As Object, ByVal args As ChangedScreenResolutionEventArgs) Handles _schermo.ChangedScreenResolution
    Dim errCode As Short
    Try
      errCode = NESSUN_ERRORE
      ' The new resolution is stored before redrawing, because RidisegnaForm scales from
      ' _schermo.Schermo.
      _schermo.Schermo = args.NewResolution
      ' A redraw sets Enabled again from the XML for every control, including the update button,
      ' so the update button's state is restored afterwards.
      Dim inserisceAbilitato As Boolean = _bnInserisce.Enabled
      Call RidisegnaForm(errCode, _schermo.Schermo)
      _bnInserisce.Enabled = inserisceAbilitato
      Select Case errCode
        Case 0
        Case Else
          VisualizzazioneMessaggi.MSG_ERR(ERROR_ON_RIDISEGNA_FORM, True)
      End Select
    Catch ex As Exception
      VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
    End Try
  End Sub

  Private Sub orologio_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles orologio.Tick
    ' Only polls the resolution. Any change is detected inside Schermo, which raises
    ' ChangedScreenResolution.
    _schermo.getRisoluzioneSchermo()
  End Sub


  Private Sub SpiaggiaIngressi_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
    Try

    Catch ex As Exception
      VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
    End Try
  End Sub

  ''' <summary>
  ''' Disposes the shared tooltip, then forces a collection. A nonzero code from CleanGC becomes an
  ''' exception, so the single Catch reports ERROR_CLEAR_HM.
  ''' </summary>
  Private Sub SpiaggiaIngressi_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    Dim errCode As Short
    Try

      If Not _mdiContainer Is Nothing Then

      End If

      _tt.Dispose()
      errCode = NESSUN_ERRORE
      CleanGC(errCode)
      If errCode <> NESSUN_ERRORE Then
        Throw New Exception(ERROR_CLEAR_HM)
      End If
    Catch ex As Exception
      VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
    End Try
  End Sub

  Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
    Try

      Me.Close()

    Catch ex As Exception
      VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
    End Try
  End Sub

  Private Function CheckSomeTextIsNotEmpty() As Boolean

    Try


      For Each ctl As Control In Me.Controls

        If ctl.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
          For Each c As Control In ctl.Controls
            If c.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or _
              c.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
              If c.Text <> "" Then
                Return True
              End If
            End If
          Next
        Else
          For Each c As Control In Me.Controls
            If c.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or _
              c.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
              If c.Text <> "" Then
                Return True
              End If
            End If
          Next
        End If

      Next


      Return False

    Catch ex As Exception
      VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
    End Try
  End Function

  
  ''' <summary>
  ''' Validation runs before the Try, so a missing required field shows its message and returns
  ''' without touching the connection. The form closes only after ExecuteNonQuery succeeds. On an
  ''' error the message is shown and the form stays open with the entered values. The Finally hands
  ''' _conn to CheckConnection even when Open failed.
  ''' </summary>
  Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
    Dim cmd As SqlClient.SqlCommand = Nothing
    If CheckIsEmpty() Then Exit Sub
    Try
      If IsNothing(_conn) Then
        _conn = New SqlClient.SqlConnection
      End If
      ' The connection string is assigned again on every save, in the same way as in
      ' aggiornaDatiCorrenti.
      _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
      _conn.Open()
      cmd = _conn.CreateCommand


      With cmd
        .CommandText = "SP_UPDATE_INTESTAZIONI_SPIAGGIA"
        .CommandType = CommandType.StoredProcedure


      End With
      ' The five text boxes map one to one onto the procedure parameters. Province has length 50;
      ' the other parameters have length 250.
      AddParameter(cmd, "@nomebagno", _
                   ParameterDirection.Input, _txtNomeBagno.Text, _
                   SqlDbType.NVarChar, 250)

      AddParameter(cmd, "@citta", _
                   ParameterDirection.Input, _txtCitta.Text, _
                   SqlDbType.NVarChar, 250)

      AddParameter(cmd, "@provincia", _
                   ParameterDirection.Input, _txtProvincia.Text, _
                   SqlDbType.NVarChar, 50)

      AddParameter(cmd, "@bagnino", _
                   ParameterDirection.Input, _txtBagnino.Text, _
                   SqlDbType.NVarChar, 250)

      AddParameter(cmd, "@telefono", _
                   ParameterDirection.Input, _txtTelefono.Text, _
                   SqlDbType.NVarChar, 250)

      cmd.ExecuteNonQuery()
      Me.Close()
    Catch ex As Exception
      VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
    Finally
      CheckConnection(_conn)
    End Try
  End Sub

  ''' <summary>
  ''' Checks name, city and province in that order. The first empty one shows its message and
  ''' returns True, so only one message appears per attempt. Lifeguard and phone may stay empty. If
  ''' an exception is caught, the function returns the default False.
  ''' </summary>
  Private Function CheckIsEmpty() As Boolean
    Try
      If _txtNomeBagno.Text = "" Then
        VisualizzazioneMessaggi.MSG_INFO(_DG("06080501"), True)
        Return True
      End If


      If _txtCitta.Text = "" Then
        VisualizzazioneMessaggi.MSG_INFO(_DG("06080503"), True)
        Return True
      End If

      If _txtProvincia.Text = "" Then
        VisualizzazioneMessaggi.MSG_INFO(_DG("06080505"), True)
        Return True
      End If

      Return False
    Catch ex As Exception
      VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
    End Try
  End Function

#End Region

#Region "Funzioni pubbliche"

  ''' <summary>
  ''' Fills the five text boxes from the reader. Each row overwrites the previous one, so with
  ''' several rows the last one wins, and with none the boxes keep their designer text. ToString
  ''' turns a DBNull into an empty string.
  ''' </summary>
  Private Sub aggiornaDatiCorrenti()
    Dim cmd As SqlClient.SqlCommand = Nothing
    Dim rd As SqlClient.SqlDataReader


    Try
      If IsNothing(_conn) Then
        _conn = New SqlClient.SqlConnection
      End If
      _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
      _conn.Open()
      cmd = _conn.CreateCommand

      With cmd
        .CommandText = "SP_GET_INTESTAZIONI_SPIAGGIA"
        .CommandType = CommandType.StoredProcedure
        rd = .ExecuteReader()
      End With

      While rd.Read()
        _txtNomeBagno.Text = rd("NOMEBAGNO").ToString()
        _txtCitta.Text = rd("CITTA").ToString()
        _txtProvincia.Text = rd("PROVINCIA").ToString()
        _txtBagnino.Text = rd("BAGNINO").ToString()
        _txtTelefono.Text = rd("TELEFONO").ToString()
      End While


      ' The reader is closed before the Finally hands the connection to CheckConnection.
      rd.Close()

    Catch ex As Exception
      VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
    Finally
      CheckConnection(_conn)
    End Try
  End Sub


#End Region

End Class
