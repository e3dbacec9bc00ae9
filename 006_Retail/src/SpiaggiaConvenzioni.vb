' A Windows Forms window for editing CONVENZIONI records: a description, a note and five numeric
' fields (discount, discount rate, surcharge, surcharge rate, package). The constructors read the
' window and control geometry from an XML file, scale it to the current screen resolution and load
' the captions through _DG. A timer polls the resolution, and each change redraws the layout.
' Records come in through the ConvenzioneSpiaggia property or the search dialog. The buttons then
' insert, update or delete them through stored procedures on a connection field that is reopened
' on each click. Which operation the save button runs depends on its current caption.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports ElriTor
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneDB
Public Class SpiaggiaConvenzioni
    Private Const NESSUN_ERRORE As Integer = 0
    ''' <summary>
    ''' Prefix joined to a four-digit code for each _DG text lookup, so "0606" &amp; "0001" looks up
    ''' "06060001".
    ''' </summary>
    Private Const MSGPREFX As String = "0606"
    ''' <summary>
    ''' XML layout source opened by the first constructor; every later layout read goes through it.
    ''' </summary>
    Private _handFileXml As SostitutoHandlerXml
    ''' <summary>
    ''' Resolution tracker. WithEvents lets _schermo_ChangedScreenResolution handle its
    ''' resolution-change event.
    ''' </summary>
    Friend WithEvents _schermo As Schermo
    Private _mdiContainer As A010_Principale
    Private _formCaller As Form
    Private _ds As New DataSet()
    Private _da As SqlDataAdapter
    Private _conn As SqlConnection
    Private _modOperate As Values.Modality
    ''' <summary>
    ''' Progressive id read by the last GetProgIdForCode call. The insert branch passes it to the
    ''' counter procedure.
    ''' </summary>
    Private _iCount As Integer
    ''' <summary>
    ''' Record currently loaded for editing. Its Codice drives the update and delete procedures.
    ''' </summary>
    Private _convenzioneSpiaggia As CostantiSpiaggia.Convenzione_Spiaggia
    ''' <summary>
    ''' One ToolTip shared by all controls, so a redraw replaces each tooltip text instead of adding
    ''' another ToolTip component.
    ''' </summary>
    Private _toolTip As New ToolTip
    Private _formDisegnato As Boolean = False
#Region "Routine di pulizia variabili"
    'Libera la memoria occupata negli oggetti
    Private Sub CleanGC(ByRef perrCode As Short)
        Try
            ' Collect followed by WaitForPendingFinalizers runs the finalizers of objects that are
            ' no longer referenced before returning. Any exception is reported to the caller as -1
            ' in perrCode.
            GC.Collect()
            GC.WaitForPendingFinalizers()
        Catch ex As Exception
            perrCode = -1
        End Try
    End Sub
    'Pulisce i campi input nelle varie form
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        ' ClearInput always gets the whole form; startObject only receives focus afterwards.
        If clean Then ClearInput(Me)
        startObject.Focus()
    End Sub
#End Region
    Public WriteOnly Property ConvenzioneSpiaggia() As CostantiSpiaggia.Convenzione_Spiaggia
        Set(ByVal value As CostantiSpiaggia.Convenzione_Spiaggia)
            Try
                ' A value whose Codice is Nothing is ignored completely, so the stored record and
                ' the fields stay as they were.
                If (Not IsNothing(value.Codice)) Then
                    _convenzioneSpiaggia = value
                    WriteTextValue(_txtDescrizione, value.Descrizione)
                    WriteTextValue(_txtNote, value.Note)
                    WriteTextValue(_txtSconto, value.Sconto)
                    WriteTextValue(_txtAliqSconto, value.AliquotaSconto)
                    WriteTextValue(_txtMaggiorazione, value.Maggiorazione)
                    WriteTextValue(_txtAliqMaggiorazione, value.AliquotaMaggiorazione)
                    WriteTextValue(_txtAllInclusive, value.Pacchetto)
                    ' Captions 0501 and 0502 mark the form as editing an existing record.
                    ' _bnInserisce_Click chooses between insert and update by comparing this
                    ' caption text.
                    _bnInserisce.Text = _DG(MSGPREFX & "0501")
                    _bnAnnulla.Text = _DG(MSGPREFX & "0502")
                End If
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property
#Region "Routine di inizializzazione delle visuali"
    Private Sub SetForms(ByVal caller As Form, ByVal fcontainer As Form)
        Try
            _formCaller = caller
            _mdiContainer = fcontainer
            ' Without a container the form is neither made an MDI child nor shown here; the caller
            ' must show it.
            If Not IsNothing(_mdiContainer) Then
                MdiParent = _mdiContainer
                Visible = True
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub ConfiguraControllo(ByVal controllo As Control, ByVal nome As String, ByVal immagine As String)
        Dim tt As ToolTip = _toolTip
        ' Each of x, y, width and height is read from the control's XML node, parsed with
        ' Double.Parse (current culture, so the XML decimal separator must match it) and scaled by
        ' adattaPerRisoluzione for the current resolution.
        controllo.Location = New Point(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/x/text()")), _schermo.Schermo), _
                                        adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/y/text()")), _schermo.Schermo))
        controllo.Size = New Size(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/width/text()")), _schermo.Schermo), _
                                        adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/height/text()")), _schermo.Schermo))
        'Setto l'immagine del controllo
        If Not immagine.Equals("") Then
            ' A non-empty image is allowed only for Button controls. Any other control makes this
            ' cast throw, and RidisegnaForm's catch then stops the whole redraw with errCode -1.
            Dim vecchiaImmagine As Image = CType(controllo, Button).Image
            CType(controllo, Button).Image = (Image.FromFile(MakePathForImage(immagine, _schermo.Schermo)))
            ' The previous image is disposed only after the new one is assigned, so each redraw
            ' releases the bitmap it replaced.
            If Not IsNothing(vecchiaImmagine) Then vecchiaImmagine.Dispose()
        End If
        'setto il tooltip del controllo
        tt.SetToolTip(controllo, _
                      _handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/tooltip/text()"))
        ' The @valid text is converted implicitly to Boolean, so it must read as True/False or as
        ' a number. Only the first layout sets it, so a redraw keeps the modality's buttons.
        If Not _formDisegnato Then controllo.Enabled = _handFileXml.GetValue("//controllo[@nome='" & nome & "']/@valid")
    End Sub

    'Ridisegna la maschera in base alle impostazioni del file xml
    Private Sub RidisegnaForm(ByRef errCode As Short, ByVal resolution As Values.Risoluzione)
        Try
            'Setto le proprieta della form
            Size = New Size(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/visuali[@nome='SpiaggiaConvenzioni']/width/text()")), _schermo.Schermo), _
                             adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/visuali[@nome='SpiaggiaConvenzioni']/height/text()")), _schermo.Schermo))
            CenterToScreen()
            SuspendLayout()
            ' ConfiguraControllo throws when any XML value is missing or unparsable. The remaining
            ' controls then keep their old geometry and errCode becomes -1.
            ConfiguraControllo(_txtAllInclusive, "_txtAllInclusive", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtAllInclusive']/image/text()"))
            ConfiguraControllo(_lblAllInclusive, "_lblAllInclusive", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblAllInclusive']/image/text()"))
            ConfiguraControllo(_txtAliqMaggiorazione, "_txtAliqMaggiorazione", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtAliqMaggiorazione']/image/text()"))
            ConfiguraControllo(_txtAliqSconto, "_txtAliqSconto", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtAliqSconto']/image/text()"))
            ConfiguraControllo(_lblAliqMaggiorazione, "_lblAliqMaggiorazione", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblAliqMaggiorazione']/image/text()"))
            ConfiguraControllo(_lblAliqSconto, "_lblAliqSconto", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblAliqSconto']/image/text()"))
            ConfiguraControllo(_txtMaggiorazione, "_txtMaggiorazione", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtMaggiorazione']/image/text()"))
            ConfiguraControllo(_txtSconto, "_txtSconto", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtSconto']/image/text()"))
            ConfiguraControllo(_lblMaggiorazione, "_lblMaggiorazione", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblMaggiorazione']/image/text()"))
            ConfiguraControllo(_lblSconto, "_lblSconto", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblSconto']/image/text()"))
            ConfiguraControllo(_txtNote, "_txtNote", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtNote']/image/text()"))
            ConfiguraControllo(_lblNote, "_lblNote", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblNote']/image/text()"))
            ConfiguraControllo(_txtDescrizione, "_txtDescrizione", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtDescrizione']/image/text()"))
            ConfiguraControllo(_lblDescrizione, "_lblDescrizione", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblDescrizione']/image/text()"))
            ConfiguraControllo(_bnRicerca, "_bnRicerca", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnRicerca']/image/text()"))
            ConfiguraControllo(_bnInserisce, "_bnInserisce", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnInserisce']/image/text()"))
            ConfiguraControllo(_bnElimina, "_bnElimina", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnElimina']/image/text()"))
            ConfiguraControllo(_bnAnnulla, "_bnAnnulla", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnAnnulla']/image/text()"))
            ResumeLayout()
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub
#End Region
#Region "Sub New"
    Public Sub New(ByVal caller As Form, Optional ByVal fcontainer As Form = Nothing)
        Dim errCode As Short
        Try
            errCode = NESSUN_ERRORE
            _schermo = New Schermo
            ' The XML path is relative, so it resolves against the process's current directory.
            _handFileXml = New SostitutoHandlerXml("..\..\Configs\SpiaggiaConvenzioni.xml")
            InitializeComponent()
            ' A failure in Init only shows a message. Construction continues, and errCode is reset
            ' before the layout pass.
            Init(errCode)
            If errCode <> NESSUN_ERRORE Then
                MSG_ERR(_DG(MSGPREFX & "0503"), True)
            End If
            _schermo.getRisoluzioneSchermo()
            errCode = NESSUN_ERRORE
            RidisegnaForm(errCode, _schermo.Schermo)
            ' The flag is set even when RidisegnaForm failed, so @valid is never reapplied on a
            ' later redraw.
            _formDisegnato = True
            If errCode <> NESSUN_ERRORE Then
                MSG_ERR(ERROR_ON_RIDISEGNA_FORM, True)
            End If
            ' Captions are loaded last, so they overwrite any text set earlier. The save button
            ' starts with caption 0010.
            CaricaTesti()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    Private Sub CaricaTesti()
        Try
            With Me
                ' Each caption is a _DG lookup of MSGPREFX plus a code from 0001 (window title) to
                ' 0012 (cancel button).
                .Text = _DG(MSGPREFX & "0001")
                ._lblAllInclusive.Text = _DG(MSGPREFX & "0002")
                ._lblAliqMaggiorazione.Text = _DG(MSGPREFX & "0003")
                ._lblAliqSconto.Text = _DG(MSGPREFX & "0004")
                ._lblMaggiorazione.Text = _DG(MSGPREFX & "0005")
                ._lblSconto.Text = _DG(MSGPREFX & "0006")
                ._lblNote.Text = _DG(MSGPREFX & "0007")
                ._lblDescrizione.Text = _DG(MSGPREFX & "0008")
                ._bnRicerca.Text = _DG(MSGPREFX & "0009")
                ._bnInserisce.Text = _DG(MSGPREFX & "0010")
                ._bnElimina.Text = _DG(MSGPREFX & "0011")
                ._bnAnnulla.Text = _DG(MSGPREFX & "0012")

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Public Sub New(ByVal caller As Form, ByVal container As Form, ByVal use As Values.Modality)
        ' The base constructor does the full XML layout and caption load before the modality is
        ' applied.
        Me.New(caller, container)
        Try
            ' These buttons run after RidisegnaForm has applied the XML @valid flags, so the mode
            ' can enable a button but never disable one. A later redraw after a resolution change
            ' keeps them.
            _modOperate = use
            Select Case _modOperate
                Case Values.Modality.add
                    _bnInserisce.Enabled = True
                Case Values.Modality.remove
                    _bnElimina.Enabled = True
                ' The answer modality enables no extra button. Any value not listed also leaves
                ' the buttons as the XML set them.
                Case Values.Modality.answer
                Case Values.Modality.search
                    _bnRicerca.Enabled = True
                ' search_answer enables insert, delete and search together.
                Case Values.Modality.search_answer
                    _bnInserisce.Enabled = True
                    _bnElimina.Enabled = True
                    _bnRicerca.Enabled = True
            End Select
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region
#Region "Subs di inizializzazione e riempimento controlli "
    'Inizializza i valori della procedura
    Private Sub Init(ByRef errCode As Short)
        Try
            ' Boolean.Parse accepts only "True" or "False" in any case. A missing or different
            ' @resizable value throws and makes errCode -1. A false value fixes the border to a
            ' non-resizable tool window.
            If Boolean.Parse(_handFileXml.GetValue("//parametri/visuali[@nome='SpiaggiaConvenzioni']/@resizable")) = False Then
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
            End If
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub
    'Carica la ComboBox al valore
    Private Sub LoadCombo(ByVal c As ComboBox, ByVal tb As DataTable)
        Dim row As DataRow
        Try
            ' The list is rebuilt from scratch, with an empty first entry followed by the first
            ' column of every row, in table order.
            c.Items.Clear()
            c.Items.Add("")
            For Each row In tb.Rows
                WriteOnComboBox(c, row.Item(0).ToString)
            Next
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region
#Region "Trattamento Eventi di Sistema"
    Private Sub _schermo_ChangedScreenResolution(ByVal sender As Object, ByVal args As ChangedScreenResolutionEventArgs) Handles _schermo.ChangedScreenResolution
        Dim errCode As Short
        Try
            errCode = NESSUN_ERRORE
            ' The handler takes the new resolution from the event arguments and stores it before
            ' redrawing, so RidisegnaForm scales everything to that value.
            _schermo.Schermo = args.NewResolution
            RidisegnaForm(errCode, _schermo.Schermo)
            If errCode <> NESSUN_ERRORE Then
                MSG_ERR(ERROR_ON_RIDISEGNA_FORM, True)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub orologio_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles orologio.Tick
        ' Polls the resolution on every tick. Redrawing happens only in the
        ' ChangedScreenResolution handler above.
        _schermo.getRisoluzioneSchermo()
    End Sub

    Private Sub SpiaggiaConvenzioni_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        Try
            ' The question is asked only when some text box or combo box has text. Declining it
            ' cancels the close.
            If CheckSomeTextIsNotEmpty() Then
                If Not MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING, True) Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub SpiaggiaConvenzioni_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            If Not _mdiContainer Is Nothing Then

            End If
            Dim errCode As Short
            ' A local Short starts at 0, so only a failure inside CleanGC turns it non-zero. The
            ' throw then routes into the catch, which shows ERROR_CLEAR_HM.
            CleanGC(errCode)
            If errCode <> 0 Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region
#Region "Trattamento degli eventi relativi ai click sui bottoni Annulla, Chiudi, Ricerca, Salva, Inserisci, Modifica, Elimina"
    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            ' With any field filled, a confirmed cancel clears the form and sets captions 0504 and
            ' 0505. With all fields empty the form closes, and Closing then finds nothing to ask
            ' about.
            If CheckSomeTextIsNotEmpty() Then
                If MSG_QUESTION(WARNINGCANCELOPERATION, True) Then
                    Clear(_txtDescrizione)
                    _bnInserisce.Text = _DG(MSGPREFX & "0504")
                    _bnAnnulla.Text = _DG(MSGPREFX & "0505")
                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            For Each c As Control In Controls
                ' Type names are compared exactly, so controls derived from TextBox or ComboBox
                ' are not counted. Group boxes are searched one level deep.
                If c.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each c2 As Control In c.Controls
                        ' Or evaluates both type checks; AndAlso then skips the text check for
                        ' other control types. The first filled control ends the scan with True.
                        If (c2.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or c2.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) AndAlso c2.Text <> "" Then
                            Return True
                        End If
                    Next
                Else
                    For Each c2 As Control In Controls
                        If (c2.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or c2.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) AndAlso c2.Text <> "" Then
                            Return True
                        End If
                    Next
                End If
            Next
            Return False
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
        ' Reached only after an exception has been reported, so a failed scan counts as all fields
        ' empty.
        Return False
    End Function

    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Dim cmd As SqlCommand = Nothing
        ' Validation runs before the connection is opened. Any missing or non-numeric field stops
        ' the click after CheckIsEmpty has shown its message.
        If CheckIsEmpty() Then
            Return
        End If
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection()
            ' The connection string is reassigned on every click, so the same SqlConnection object
            ' is reused with the current Movimenti settings.
            _conn.ConnectionString = GetStringConnection(Values.Applicativo.Movimenti)
            _conn.Open()
            cmd = _conn.CreateCommand

            With cmd
                ' The branch is chosen by the save button's caption: text equal to message 0506
                ' runs the insert, text equal to 0508 runs the update. Any other caption runs
                ' neither command.
                If _bnInserisce.Text = _DG(MSGPREFX & "0506") Then
                    'INSERT
                    .CommandText = "SP_INSERT_CONVENZIONI"
                    .CommandType = CommandType.StoredProcedure
                    AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                    AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                    ' GetProgIdForCode runs its own procedure on the same open connection while
                    ' the parameters are being built, so the progressive id and _iCount are fixed
                    ' before the insert executes.
                    AddParameter(cmd, "@progid", ParameterDirection.Input, GetProgIdForCode(_conn), SqlDbType.NChar, 8)
                    AddParameter(cmd, "@descrizione", ParameterDirection.Input, _txtDescrizione.Text, SqlDbType.NVarChar, 250)
                    ' The numeric text has already passed IsNumeric in CheckIsEmpty. CDec converts
                    ' it with the current culture, and it is sent as a SQL Float.
                    AddParameter(cmd, "@sconto", ParameterDirection.Input, CDec(_txtSconto.Text), SqlDbType.Float, 0)
                    AddParameter(cmd, "@aliquotasconto", ParameterDirection.Input, CDec(_txtAliqSconto.Text), SqlDbType.Float, 0)
                    AddParameter(cmd, "@maggiorazione", ParameterDirection.Input, CDec(_txtMaggiorazione.Text), SqlDbType.Float, 0)
                    AddParameter(cmd, "@aliqmaggiorazione", ParameterDirection.Input, CDec(_txtAliqMaggiorazione.Text), SqlDbType.Float, 0)
                    AddParameter(cmd, "@pacchetto", ParameterDirection.Input, CDec(_txtAllInclusive.Text), SqlDbType.Float, 0)
                    AddParameter(cmd, "@note", ParameterDirection.Input, _txtNote.Text, SqlDbType.NVarChar, 250)
                    ' The counter procedure runs only when the insert reports at least one
                    ' affected row. Parameters are cleared, but CommandType stays StoredProcedure
                    ' from above.
                    If .ExecuteNonQuery > 0 Then
                        .Parameters.Clear()
                        .CommandText = "SP_INSERT_CONTATORE_CONVENZIONI"
                        ' The counter receives the id obtained for this insert as text, declared
                        ' as Int.
                        AddParameter(cmd, "@count", ParameterDirection.Input, _iCount.ToString, SqlDbType.Int, 0)
                        .ExecuteNonQuery()
                        Clear(_txtDescrizione)
                    Else
                        MSG_ERR(ERRORINSERTONTABLE & " CONVENZIONI", True)
                    End If

                ElseIf _bnInserisce.Text = _DG(MSGPREFX & "0508") Then
                    'UPDATE
                    .CommandText = "SP_UPDATE_CONVENZIONI"
                    .CommandType = CommandType.StoredProcedure
                    ' The update is keyed by the code of the record loaded through
                    ' ConvenzioneSpiaggia.
                    AddParameter(cmd, "@code", ParameterDirection.Input, _convenzioneSpiaggia.Codice, SqlDbType.NChar, 16)
                    AddParameter(cmd, "@descrizione", ParameterDirection.Input, _txtDescrizione.Text, SqlDbType.NVarChar, 250)
                    AddParameter(cmd, "@sconto", ParameterDirection.Input, CDec(_txtSconto.Text), SqlDbType.Float, 0)
                    AddParameter(cmd, "@aliquotasconto", ParameterDirection.Input, CDec(_txtAliqSconto.Text), SqlDbType.Float, 0)
                    AddParameter(cmd, "@maggiorazione", ParameterDirection.Input, CDec(_txtMaggiorazione.Text), SqlDbType.Float, 0)
                    AddParameter(cmd, "@aliqmaggiorazione", ParameterDirection.Input, CDec(_txtAliqMaggiorazione.Text), SqlDbType.Float, 0)
                    AddParameter(cmd, "@pacchetto", ParameterDirection.Input, CDec(_txtAllInclusive.Text), SqlDbType.Float, 0)
                    AddParameter(cmd, "@note", ParameterDirection.Input, _txtNote.Text, SqlDbType.NVarChar, 250)
                    If .ExecuteNonQuery() > 0 Then
                        ' After a successful update the stored record is dropped and the form
                        ' cleared. Captions 0509 and 0510 replace the editing captions.
                        _convenzioneSpiaggia = Nothing
                        Clear(_txtDescrizione)
                        _bnInserisce.Text = _DG(MSGPREFX & "0509")
                        _bnAnnulla.Text = _DG(MSGPREFX & "0510")
                    Else
                        MSG_ERR(ERRORUPDATEONTABLE & " CONVENZIONI", True)
                    End If
                End If
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' CheckConnection receives the connection whether the commands succeeded or threw.
            CheckConnection(_conn)
        End Try
    End Sub

    Private Function GetProgIdForCode(ByVal pConn As SqlConnection) As String
        Dim cmd As SqlCommand = pConn.CreateCommand
        Dim pout As New SqlParameter
        Try
            With cmd
                .CommandText = "SP_SELECT_PROGID_CONVENZIONI"
                .CommandType = CommandType.StoredProcedure
                ' @progid is an Int output parameter with a placeholder input value of 0. Its
                ' value can be read only after ExecuteNonQuery returns.
                pout = AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            ' Rethrowing sends a failure to _bnInserisce_Click's catch, so the insert never runs
            ' without an id.
            Throw
        End Try
        ' _iCount is the value the counter procedure later receives.
        _iCount = CInt(pout.Value)
        Return pout.Value.ToString
    End Function

    Private Function CheckIsEmpty() As Boolean
        Try
            ' The checks run in field order and stop at the first failure with that field's
            ' message. True means the save must not proceed.
            If _txtDescrizione.Text = "" Then
                MSG_INFO(_DG(MSGPREFX & "0512"), True)
                Return True
            End If
            If Not IsNumeric(_txtSconto.Text) Then
                MSG_INFO(_DG(MSGPREFX & "0514"), True)
                Return True
            End If
            If Not IsNumeric(_txtAliqSconto.Text) Then
                MSG_INFO(_DG(MSGPREFX & "0516"), True)
                Return True
            End If
            If Not IsNumeric(_txtMaggiorazione.Text) Then
                MSG_INFO(_DG(MSGPREFX & "0518"), True)
                Return True
            End If
            If Not IsNumeric(_txtAliqMaggiorazione.Text) Then
                MSG_INFO(_DG(MSGPREFX & "0520"), True)
                Return True
            End If
            If Not IsNumeric(_txtAllInclusive.Text) Then
                MSG_INFO(_DG(MSGPREFX & "0522"), True)
                Return True
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
        Return False
    End Function
    Private Sub _bnRicerca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        ' Opens the shared search window for the CONVENZIONI table on the Movimenti database, with
        ' this form as caller and the SpiaggiaConvenzioni query and return modes.
        Dim ric As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "CONVENZIONI", Values.ValueCallerToReturned.SpiaggiaConvenzioni, Values.ModalityQuery.SpiaggiaConvenzioni, "", Values.Applicativo.Movimenti)
        ric.ShowDialog(Me)
        ' ShowDialog blocks until the search window closes. A form shown modally is not disposed
        ' on close, so it is disposed here.
        ric.Dispose()
    End Sub

    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Dim cmd As SqlCommand = Nothing
        ' Without a loaded record code there is nothing to delete, and the click does nothing.
        If (_convenzioneSpiaggia.Codice Is Nothing) Then Return
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection()
            _conn.ConnectionString = GetStringConnection(Values.Applicativo.Movimenti)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_DELETE_CONVENZIONI"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@code", ParameterDirection.Input, _convenzioneSpiaggia.Codice, SqlDbType.NChar, 16)
                ' The affected-row count is not checked. The form is cleared once the procedure
                ' returns without an exception.
                .ExecuteNonQuery()
            End With
            _convenzioneSpiaggia = Nothing
            Clear(_txtDescrizione)
            ' After a delete the captions become 0524 and 0525, and the stored record is dropped
            ' as after an update.
            _bnInserisce.Text = _DG(MSGPREFX & "0524")
            _bnAnnulla.Text = _DG(MSGPREFX & "0525")
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Sub
#End Region
End Class
