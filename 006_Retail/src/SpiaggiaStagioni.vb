' Edits season records (description, notes, start and end date) in a Windows form that writes them
' through stored procedures on the Retail database. The form lays itself out from an XML
' configuration scaled to the screen resolution. The first constructor loads that configuration,
' lays out the controls once and loads the localized captions; the overload with a mode then
' enables action buttons. A record chosen elsewhere arrives through the StagioneSpiaggia property,
' and the insert button's caption decides whether a click inserts or updates. Insert, update and
' delete share one connection field that is created on first use and reopened for each click.
Imports ElriTor
Public Class SpiaggiaStagioni

#Region "COSTANTI"
    ''' <summary>
    ''' errCode value meaning success; Init, RidisegnaForm and CleanGC only ever set errCode to -1,
    ''' so callers must reset it to this value before each call.
    ''' </summary>
    Private Const NESSUN_ERRORE As Integer = 0
    ''' <summary>
    ''' Matches the prefix of every caption key passed to _DG in this class.
    ''' </summary>
    Private Const MSGPREFX As String = "0612"
#End Region
#Region "variabili generali"
    ''' <summary>
    ''' Layout source read by XPath: window size and resizable flag, plus per-control position,
    ''' size, image, tooltip and initial enabled flag.
    ''' </summary>
    Private _handFileXml As SostitutoHandlerXml
    ''' <summary>
    ''' Declared WithEvents so _schermo_ChangedScreenResolution can redraw the form when the
    ''' resolution changes.
    ''' </summary>
    Friend WithEvents _schermo As Schermo
    Private _mdiContainer As A010_Principale
    Private _formCaller As Form
    Dim _ds As New DataSet
    Dim _da As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Created on first use by either database click, then given its connection string and opened
    ''' again on every click; CheckConnection receives it in each Finally block.
    ''' </summary>
    Dim _conn As SqlClient.SqlConnection
    Private _modOperate As Values.Modality

    ''' <summary>
    ''' Set by GetProgIdForCode from the procedure's output value, then passed to
    ''' SP_INSERT_CONTATORE_STAGIONI once the insert succeeds.
    ''' </summary>
    Dim _iCount As Integer
    ''' <summary>
    ''' Record loaded through StagioneSpiaggia; its Codice keys the update and delete procedures.
    ''' </summary>
    Dim _stagioneSpiaggia As CostantiSpiaggia.Stagione_Spiaggia
    Private _toolTipControlli As New ToolTip
    ''' <summary>
    ''' Becomes True right after the constructor's first RidisegnaForm, even if that layout failed.
    ''' </summary>
    Private _formDisegnato As Boolean = False

#End Region

#Region "Property"
    ''' <summary>
    ''' A value whose Codice is Nothing is ignored and the form keeps its current contents.
    ''' Otherwise the fields are filled and both button captions change, and _bnInserisce_Click
    ''' reads that caption to pick insert or update.
    ''' </summary>
    WriteOnly Property StagioneSpiaggia() As CostantiSpiaggia.Stagione_Spiaggia
        Set(ByVal value As CostantiSpiaggia.Stagione_Spiaggia)
            Try
                If Not IsNothing(value.Codice) Then
                    _stagioneSpiaggia = value
                    OLD_FUNCTION.WriteTextValue(_txtDescrizione, value.Descrizione)
                    OLD_FUNCTION.WriteTextValue(_txtNote, value.Note)
                    ' A DateTimePicker throws when given a value outside its MinDate/MaxDate
                    ' range; the Catch below reports that error, and the remaining assignments in
                    ' this block are skipped.
                    _dtpInizio.Value = value.Datainizio
                    _dtpFine.Value = value.Datafine
                    _bnInserisce.Text = Libreria_Impostazioni._DG("06120501")
                    _bnAnnulla.Text = Libreria_Impostazioni._DG("06120502")
                End If
            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            End Try
        End Set
    End Property

#End Region

#Region " Routine per gestione e configurazione oggetto "
    ''' <summary>
    ''' Forces a full collection and waits for finalizers. perrCode is touched only on failure, so
    ''' the caller's prior value is kept on success.
    ''' </summary>
    Private Sub CleanGC(ByRef perrCode As Short)
        Try
            GC.Collect()
            GC.WaitForPendingFinalizers()
        Catch ex As Exception
            perrCode = -1
        End Try
    End Sub

    'Pulisce le textbox settando il focus su sartObject
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        ' With clean False only the focus moves; with True all input is cleared and both dates
        ' reset to the current time.
        If clean Then
            OLD_FUNCTION.ClearInput(Me)
            _dtpInizio.Value = Now
            _dtpFine.Value = Now
        End If
        startObject.Focus()
    End Sub

    'Setta le impostazioni e visualizza la maschera
    Private Sub SetForms(ByVal caller As Form, ByVal fcontainer As Form)
        Try
            _formCaller = caller
            ' A container that is not an A010_Principale makes CType throw; Nothing stays Nothing,
            ' so the form is neither parented nor made visible.
            _mdiContainer = CType(fcontainer, A010_Principale)

            If Not IsNothing(_mdiContainer) Then
                Me.MdiParent = _mdiContainer
                Me.Visible = True
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    'Configura il controllo associandoli dimensione, posizione e tooltip
    Private Sub ConfiguraControllo(ByVal controllo As Control, ByVal nome As String, ByVal immagine As String)
        Dim _objToolTip As ToolTip = _toolTipControlli

        ' Each value is read from the node whose nome attribute equals the control name, parsed as
        ' Double and scaled by adattaPerRisoluzione for the current resolution. A missing or
        ' non-numeric node throws, and RidisegnaForm turns that into errCode -1.
        controllo.Location = New Drawing.Point(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/x/text()")), _schermo.Schermo), adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/y/text()")), _schermo.Schermo))
        controllo.Size = New Drawing.Size(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/width/text()")), _schermo.Schermo), adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/height/text()")), _schermo.Schermo))
        ' A non-empty image path makes the control be treated as a Button, so only buttons may
        ' have an image node with text.
        If Not immagine.Equals("") Then
            ' The previous image is kept so it can be disposed once the new one is in place, so
            ' repeated redraws do not pile up bitmaps.
            Dim vecchiaImmagine As Image = CType(controllo, Button).Image
            CType(controllo, Button).Image = Image.FromFile(MakePathForImage(immagine, _schermo.Schermo))
            If Not IsNothing(vecchiaImmagine) Then vecchiaImmagine.Dispose()
        End If
        _objToolTip.SetToolTip(controllo, _handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/tooltip/text()"))
        ' Enabled comes from the configuration only on the first layout, so a later redraw keeps
        ' the enabling done for the operating mode.
        If Not _formDisegnato Then
            ' The valid attribute is converted from its text, for example "True" or "False"; any
            ' other text throws.
            controllo.Enabled = CType(_handFileXml.GetValue("//controllo[@nome='" & nome & "']/@valid"), Boolean)
        End If
    End Sub

    'Raggruppa i metodi per configurare i controlli
    Private Sub RidisegnaForm(ByRef errCode As Short, ByVal resolution As Values.Risoluzione)
        Try
            ' The window size comes from the visuali node named SpiaggiaStagioni and is scaled
            ' like the controls; the form is centered before the controls are placed.
            Me.Size = New System.Drawing.Size(adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/visuali[@nome='SpiaggiaStagioni']/width/text()")), _schermo.Schermo), adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/visuali[@nome='SpiaggiaStagioni']/height/text()")), _schermo.Schermo))
            Me.CenterToScreen()

            Me.SuspendLayout()
            ' Each call passes the control's image node text, which is expected to be empty for
            ' non-buttons (see ConfiguraControllo).
            ConfiguraControllo(_txtDescrizione, "_txtDescrizione", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtDescrizione']/image/text()"))
            ConfiguraControllo(_lblDescrizione, "_lblDescrizione", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblDescrizione']/image/text()"))
            ConfiguraControllo(_txtNote, "_txtNote", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtNote']/image/text()"))
            ConfiguraControllo(_lblNote, "_lblNote", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblNote']/image/text()"))
            ConfiguraControllo(_lblDataInizio, "_lblDataInizio", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblDataInizio']/image/text()"))
            ConfiguraControllo(_lblDataFine, "_lblDataFine", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblDataFine']/image/text()"))
            ConfiguraControllo(_dtpInizio, "_dtpInizio", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_dtpInizio']/image/text()"))
            ConfiguraControllo(_dtpFine, "_dtpFine", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_dtpFine']/image/text()"))

            ConfiguraControllo(_bnRicerca, "_bnRicerca", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnRicerca']/image/text()"))
            ConfiguraControllo(_bnInserisce, "_bnInserisce", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnInserisce']/image/text()"))
            ConfiguraControllo(_bnElimina, "_bnElimina", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnElimina']/image/text()"))
            ConfiguraControllo(_bnAnnulla, "_bnAnnulla", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnAnnulla']/image/text()"))
            Me.ResumeLayout()

        Catch ex As Exception
            ' The error is only traced here; the caller shows ERROR_ON_RIDISEGNA_FORM when it sees
            ' -1.
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
    End Sub
#End Region

#Region " Metodi costruttori"
    ''' <summary>
    ''' Order matters: the configuration reader and _schermo must exist before Init and
    ''' RidisegnaForm use them, and InitializeComponent must create the controls before they are
    ''' laid out. The configuration path is relative, so it resolves against the process's current
    ''' directory.
    ''' </summary>
    Public Sub New(ByVal caller As Form, Optional ByVal fcontainer As Form = Nothing)
        Dim errCode As Short
        Try
            errCode = NESSUN_ERRORE ' reset della varibile degli errori
            _schermo = New Schermo
            _handFileXml = New SostitutoHandlerXml("..\..\Configs\SpiaggiaStagioni.xml")


            InitializeComponent()
            Init(errCode)
            ' An Init failure is reported, but construction goes on to the layout and captions.
            Select Case errCode
                Case NESSUN_ERRORE
                    'nop
                Case Else
                    VisualizzazioneMessaggi.MSG_ERR(ERROR_ON_INIT, True)
            End Select
            ' The resolution is read before the layout so adattaPerRisoluzione scales with the
            ' current value.
            _schermo.getRisoluzioneSchermo()
            ' Reset because Init may have left -1, which would otherwise be mistaken for a layout
            ' failure.
            errCode = NESSUN_ERRORE
            RidisegnaForm(errCode, _schermo.Schermo)
            _formDisegnato = True
            Select Case errCode
                Case NESSUN_ERRORE
                    'nop
                Case Else
                    VisualizzazioneMessaggi.MSG_ERR(ERROR_ON_RIDISEGNA_FORM, True)
            End Select
            CaricaTesti()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub
    ''' <summary>
    ''' Sets the window title, labels and the four button captions from localized keys; the property
    ''' and the button handlers later replace the insert and cancel captions.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = Libreria_Impostazioni._DG("06120001")
                ._lblDescrizione.Text = Libreria_Impostazioni._DG("06120002")
                ._lblNote.Text = Libreria_Impostazioni._DG("06120003")
                ._lblDataInizio.Text = Libreria_Impostazioni._DG("06120004")
                ._lblDataFine.Text = Libreria_Impostazioni._DG("06120005")

                ._bnRicerca.Text = Libreria_Impostazioni._DG("06120006")
                ._bnInserisce.Text = Libreria_Impostazioni._DG("06120007")
                ._bnElimina.Text = Libreria_Impostazioni._DG("06120008")
                ._bnAnnulla.Text = Libreria_Impostazioni._DG("06120009")
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the full first constructor, then enables buttons according to the mode. It only ever
    ''' turns buttons on, so controls left disabled by the configuration stay disabled in modes that
    ''' do not name them, for example nessuna and InserimentoNuovoCassiere. PrimoInserimento enables
    ''' search, insert and delete; _bnAnnulla is never touched here.
    ''' </summary>
    Public Sub New(ByVal caller As Form, ByVal container As Form, ByVal use As Values.Modality)
        MyClass.new(caller, container)
        Try

            ' setto la modalita operativa
            Me._modOperate = use

            Select Case _modOperate
                Case Values.Modality.nessuna
                    'nop
                Case Values.Modality.CancellazioneRecord
                    _bnElimina.Enabled = True
                Case Values.Modality.InserimentoRecord
                    'Attivazione dei parametri di input
                    _bnInserisce.Enabled = True
                Case Values.Modality.InserimentoNuovoCassiere
                    'nops
                Case Values.Modality.Ricerca
                    _bnRicerca.Enabled = True
                Case Values.Modality.PrimoInserimento
                    _bnInserisce.Enabled = True
                    _bnElimina.Enabled = True
                    _bnRicerca.Enabled = True

            End Select
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    'Routine richiamata all'apertura della maschera 
    Private Sub Init(ByRef errCode As Short)
        Try
            'Init della form

            ' controllo se la form è resizable
            If Not Boolean.Parse(_handFileXml.GetValue("//parametri/visuali[@nome='SpiaggiaStagioni']/@resizable")) Then
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
            End If


        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
    End Sub
#End Region
#Region "Procedure per Formattazioni Campi Alfanumerici"
    'CHIAMATA DELLE FUNZIONI CHE CARICANO LE COMBO
    Private Sub LoadCombo(ByVal c As ComboBox, ByVal tb As DataTable)

        Dim row As DataRow
        Try

            c.Items.Clear()
            c.Items.Add("")
            For Each row In tb.Rows
                OLD_FUNCTION.WriteOnComboBox(c, row(0).ToString)
            Next
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

#End Region
#Region "handles"
    Private Sub _schermo_ChangedScreenResolution(ByVal sender As Object, ByVal args As ChangedScreenResolutionEventArgs) Handles _schermo.ChangedScreenResolution
        Try
            Dim errCode As Short = NESSUN_ERRORE ' reset della varibile degli errori
            ' The new resolution is stored before redrawing, because RidisegnaForm scales from
            ' _schermo.Schermo.
            _schermo.Schermo = args.NewResolution
            ' _formDisegnato is already True here, so the redraw keeps the buttons' current
            ' enabled states.
            RidisegnaForm(errCode, _schermo.Schermo)
            Select Case errCode
                Case NESSUN_ERRORE
                    'nop
                Case Else
                    VisualizzazioneMessaggi.MSG_ERR(ERROR_ON_RIDISEGNA_FORM, True)
            End Select
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub orologio_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles orologio.Tick
        ' Refreshes the resolution reading held by _schermo on every timer tick.
        _schermo.getRisoluzioneSchermo()
    End Sub

    Private Sub SpiaggiaStagioni_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            ' If any text box or combo still has text, the user is asked to confirm; declining
            ' cancels the close.
            If CheckSomeTextIsNotEmpty() Then
                If Not VisualizzazioneMessaggi.MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING, True) Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub SpiaggiaStagioni_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dim errCode As Short = NESSUN_ERRORE
        Try
            If Not (_mdiContainer Is Nothing) Then
            End If
            ' A -1 from CleanGC is turned into an exception so it is reported through the same
            ' handler as any other error.
            CleanGC(errCode)
            If errCode = -1 Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            ' With text entered, confirming clears the fields and resets both captions; with every
            ' field empty the form closes, and the Closing check then passes without asking.
            If CheckSomeTextIsNotEmpty() Then
                If VisualizzazioneMessaggi.MSG_QUESTION(WARNINGCANCELOPERATION, True) Then
                    Clear(_txtDescrizione)
                    _bnInserisce.Text = Libreria_Impostazioni._DG("06120503")
                    _bnAnnulla.Text = Libreria_Impostazioni._DG("06120504")
                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True at the first TextBox or ComboBox with text, looking at the form's own controls
    ''' and one level inside each GroupBox. Types are matched by exact full name, so subclasses of
    ''' those controls are not counted. If an exception is caught, the function returns False, its
    ''' default value.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            'Cerca nella maschera dei text e delle combo per vederne il testo.
            For Each ctrl As Control In Me.Controls
                If ctrl.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each ctrlOfGroupBox As Control In ctrl.Controls
                        If ctrlOfGroupBox.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or ctrlOfGroupBox.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If Not ctrlOfGroupBox.Text = "" Then
                                Return True
                            End If
                        End If
                    Next
                Else
                    For Each ctrlNotGroupBox As Control In Me.Controls
                        If ctrlNotGroupBox.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or ctrlNotGroupBox.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If Not ctrlNotGroupBox.Text = "" Then
                                Return True
                            End If
                        End If
                    Next
                End If
            Next
            Return False
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Function

    ''' <summary>
    ''' Only the description is required. The caption of _bnInserisce selects insert or update; a
    ''' caption that matches neither runs no command, though the connection is still opened and then
    ''' handed to CheckConnection.
    ''' </summary>
    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click

        Dim cmd As SqlClient.SqlCommand = Nothing

        'controllo che siano stati inseriti almeno gli elementi
        ' obbligatori
        If CheckIsEmpty() Then
            ' Leaves before the Try, so the connection is not opened and the Finally does not run.
            Exit Sub
        End If
        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            _conn.Open()

            cmd = _conn.CreateCommand

            With cmd
                If _bnInserisce.Text = Libreria_Impostazioni._DG("06120505") Then
                    .CommandText = "SP_INSERT_STAGIONI"
                    .CommandType = CommandType.StoredProcedure
                    ' Both key values are uppercased and sent as NChar of length 3.
                    OLD_FUNCTION.AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                    OLD_FUNCTION.AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

                    ' GetProgIdForCode runs its own procedure on this same open connection while
                    ' the parameters are being built, and it sets _iCount as a side effect.
                    OLD_FUNCTION.AddParameter(cmd, "@progid", ParameterDirection.Input, GetProgIdForCode(_conn), SqlDbType.NChar, 8)

                    OLD_FUNCTION.AddParameter(cmd, "@descrizione", ParameterDirection.Input, _txtDescrizione.Text, SqlDbType.NVarChar, 250)
                    OLD_FUNCTION.AddParameter(cmd, "@datainizio", ParameterDirection.Input, _dtpInizio.Value, SqlDbType.DateTime, 0)
                    OLD_FUNCTION.AddParameter(cmd, "@datafine", ParameterDirection.Input, _dtpFine.Value, SqlDbType.DateTime, 0)
                    OLD_FUNCTION.AddParameter(cmd, "@note", ParameterDirection.Input, _txtNote.Text, SqlDbType.NVarChar, 250)
                    If .ExecuteNonQuery() > 0 Then

                        'Aggiorno il Count
                        .Parameters.Clear()
                        ' The counter procedure runs as a separate command and only when the
                        ' insert reported at least one affected row.
                        .CommandText = "SP_INSERT_CONTATORE_STAGIONI"

                        OLD_FUNCTION.AddParameter(cmd, "@count", ParameterDirection.Input, _iCount.ToString, SqlDbType.Int, 0)
                        .ExecuteNonQuery()

                        ' The fields are cleared but the captions are kept, so the next click
                        ' inserts again.
                        Clear(_txtDescrizione)
                    Else
                        VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERRORINSERTONTABLE & " STAGIONI", True)
                    End If
                ElseIf _bnInserisce.Text = Libreria_Impostazioni._DG("06120507") Then

                    .CommandText = "SP_UPDATE_STAGIONI"
                    .CommandType = CommandType.StoredProcedure

                    ' Sent as NChar of length 16, the same as in the delete.
                    OLD_FUNCTION.AddParameter(cmd, "@code", ParameterDirection.Input, _stagioneSpiaggia.Codice, SqlDbType.NChar, 16)

                    OLD_FUNCTION.AddParameter(cmd, "@descrizione", ParameterDirection.Input, _txtDescrizione.Text, SqlDbType.NVarChar, 250)
                    OLD_FUNCTION.AddParameter(cmd, "@datainizio", ParameterDirection.Input, _dtpInizio.Value, SqlDbType.DateTime, 0)
                    OLD_FUNCTION.AddParameter(cmd, "@datafine", ParameterDirection.Input, _dtpFine.Value, SqlDbType.DateTime, 0)
                    OLD_FUNCTION.AddParameter(cmd, "@note", ParameterDirection.Input, _txtNote.Text, SqlDbType.NVarChar, 250)
                    If .ExecuteNonQuery() > 0 Then
                        ' The loaded record is dropped and both captions change, so the next click
                        ' does not update this record again.
                        _stagioneSpiaggia = Nothing
                        Clear(_txtDescrizione)
                        _bnInserisce.Text = Libreria_Impostazioni._DG("06120508")
                        _bnAnnulla.Text = Libreria_Impostazioni._DG("06120509")
                    Else
                        VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERRORUPDATEONTABLE & " STAGIONI", True)
                    End If
                End If
            End With
            Exit Sub
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            Exit Sub
        Finally
            ' Runs on success, after the error message, and on the Exit Sub paths inside the Try.
            OLD_FUNCTION.CheckConnection(_conn)
        End Try
    End Sub

    Private Function GetProgIdForCode(ByVal pConn As SqlClient.SqlConnection) As String
        Dim cmd As SqlClient.SqlCommand = pConn.CreateCommand
        Dim _pCountId As New SqlClient.SqlParameter
        Try

            With cmd
                .CommandText = "SP_SELECT_PROGID_STAGIONI"
                .CommandType = CommandType.StoredProcedure
                _pCountId = OLD_FUNCTION.AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Throw
        End Try
        ' This runs only after a successful call; a failure reaches the caller, which shows the
        ' error and stops the insert.
        _iCount = CType(_pCountId.Value, Integer)
        Return _pCountId.Value.ToString
    End Function

    Private Function CheckIsEmpty() As Boolean
        Try
            ' An empty description shows an information message and returns True, which stops
            ' _bnInserisce_Click before any database work.
            If _txtDescrizione.Text = "" Then
                VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("06120511"), True)
                Return True
            End If
            Return False
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Function

    Private Sub _bnRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        ' Opens the generic search form for STAGIONI, passing this form as its caller.
        Dim frm As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "STAGIONI", Values.ValueCallerToReturned.SpiaggiaStagioni, Values.ModalityQuery.SpiaggiaStagioni, "", Values.Applicativo.Retail)

        ' Shown modally with this form as owner, so this form waits until the search form closes.
        frm.ShowDialog(Me)
    End Sub

    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Dim cmd As SqlClient.SqlCommand = Nothing

        'controllo che siano stati inseriti almeno gli elementi
        ' obbligatori
        If _stagioneSpiaggia.Codice Is Nothing Then
            Exit Sub
        End If
        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            _conn.Open()

            cmd = _conn.CreateCommand

            With cmd
                .CommandText = "SP_DELETE_STAGIONI"
                .CommandType = CommandType.StoredProcedure

                OLD_FUNCTION.AddParameter(cmd, "@code", ParameterDirection.Input, _stagioneSpiaggia.Codice, SqlDbType.NChar, 16)
                ' The delete asks for no confirmation, and the affected row count is not checked.
                .ExecuteNonQuery()

            End With
            ' The record is cleared and both captions reset after any delete that does not throw.
            _stagioneSpiaggia = Nothing
            Clear(_txtDescrizione)
            _bnInserisce.Text = Libreria_Impostazioni._DG("06120513")
            _bnAnnulla.Text = Libreria_Impostazioni._DG("06120514")


            Exit Sub
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            Exit Sub
        Finally
            OLD_FUNCTION.CheckConnection(_conn)
        End Try
    End Sub

#End Region

End Class
