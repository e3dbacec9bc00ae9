' A Windows Forms window for keeping beach accessory records in the Retail database's ACCESSORI
' table, all through stored procedures. The constructor sizes the form, attaches it to an optional
' MDI container and sets up rescaling and captions. The AccessorioSpiaggia setter loads a chosen
' record into the text boxes and changes the button captions. The insert button's current caption
' then decides whether it inserts a new row or updates the loaded one. Delete and cancel both
' clear the loaded record. The shared state is the loaded record, a single reused connection and
' _iCount, which GetProgIdForCode fills before an insert and the counter procedure reads after it.
Imports System.Windows.Forms

Imports System.ComponentModel
Imports System.IO
Imports ElriTor
Imports ElriTor.Values
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneErrori
Imports ElriTor.OLD_FUNCTION

''' <summary>
''' Every handler reports failures through the same MSG_ERR and TraceErr call instead of letting
''' exceptions leave the form.
''' </summary>
Public Class SpiaggiaAccessori

#Region "Variabili"

    Private Const NOMEFORM As String = "SpiaggiaAccessori"
    Private Const MSGPREFX As String = "0601"

    'Gestione ridimensionamento maschera in maniera automatica.
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

    ''' <summary>
    ''' These values are set once in the constructor and only feed the rescaler; without an MDI
    ''' container both offsets are forced back to zero.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

#End Region

#Region "Properties"

    ''' <summary>
    ''' _conn is created on first use and reused by insert and delete. Its connection string is set
    ''' again before each Open, and each handler hands it to CheckConnection in Finally.
    ''' </summary>
    Private _ds As DataSet
    Private _da As SqlClient.SqlDataAdapter
    Private _conn As SqlClient.SqlConnection

    ' Counter for unique prog id of table ACCESSORI
    Private _iCount As Integer

    Private _accessorioSpiaggia As CostantiSpiaggia.Accessorio_Spiaggia

    ''' <summary>
    ''' The setter does nothing when Codice is Nothing. Otherwise it stores the record, fills the
    ''' four text boxes and swaps the insert and cancel captions, which moves the insert handler
    ''' into its update branch.
    ''' </summary>
    Public WriteOnly Property AccessorioSpiaggia() As CostantiSpiaggia.Accessorio_Spiaggia
        Set(ByVal value As CostantiSpiaggia.Accessorio_Spiaggia)

            Try

                If Not IsNothing(value.Codice) Then

                    _accessorioSpiaggia = value
                    OLD_FUNCTION.WriteTextValue(_txtDescrizione, value.Descrizione)
                    OLD_FUNCTION.WriteTextValue(_txtSottodescrizione, value.Sottodescrizione)
                    OLD_FUNCTION.WriteTextValue(_txtCodice, value.campoCodice)
                    OLD_FUNCTION.WriteTextValue(_txtImmagine, value.Immagine)

                    _bnInserisce.Text = _DG("06010501") 'Inserimento modifica
                    _bnAnnulla.Text = _DG("06010502") ' Gestione eliminazione

                End If

            Catch ex As Exception

                VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

            End Try

        End Set
    End Property

#End Region

#Region "New"

    ''' <summary>
    ''' InitializeComponent must run first because everything after it touches controls. The fixed
    ''' 349 by 187 size set here matches the last two values given to the rescaler.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, Optional ByVal contenitoreMDI As Form = Nothing, Optional ByVal offsetMDIX As Decimal = 0, Optional ByVal offsetMDIY As Decimal = 0)

        Try

            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me

                .Width = 349
                .Height = 187
                .Font = New System.Drawing.Font(.Font.FontFamily, 8.25D, .Font.Style)
                .Location = New System.Drawing.Point(337, 275)

                If Not IsNothing(._contenitoreMDI) Then

                    .MdiParent = ._contenitoreMDI

                Else

                    ._offsetMDIX = 0
                    ._offsetMDIY = 0

                End If

            End With

            ' The rescaler receives the title height plus the Y offset and the border width plus
            ' the X offset. For example, with no MDI container both offsets are 0, so the base
            ' values pass through unchanged.
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 349, 187)

            'Carica le form principali con immagine e tooltip
            CaricaImmagini()
            'Carica le form principali con testo 
            CaricaTesti()

            If _VG_errMode = Values.ErrorMode.DEBUG Then

            End If

            _ds = New DataSet

        Catch ex As Exception

            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the initial captions. The insert handler later picks its SQL branch by comparing the
    ''' button caption with other keys, so changing captions here or elsewhere changes which
    ''' statement runs.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = _DG("06010001")
                ._bnImmagine.Text = _DG("06010002")
                ._lblImmagine.Text = _DG("06010003")
                ._lblCodice.Text = _DG("06010004")
                ._lblSottodescrizione.Text = _DG("06010005")
                ._bnRicerca.Text = _DG("06010006")
                ._bnInserisce.Text = _DG("06010007")
                ._bnElimina.Text = _DG("06010008")
                ._bnAnnulla.Text = _DG("06010009")
                ._lblDescrizione.Text = _DG("06010010")
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "Form: Gestione evento Form"

    ''' <summary>
    ''' The close is cancelled only when some text box or combo box holds text and the user declines
    ''' the question. A form with all inputs empty closes without asking.
    ''' </summary>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try

            If CheckSomeTextIsNotEmpty() Then

                If Not VisualizzazioneMessaggi.MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING, True) Then

                    e.Cancel = True

                End If

            End If

        Catch ex As Exception

            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Runs after the close is final, so it disposes the rescaler here. A False result from
    ''' Clean_GC is turned into an exception that the Catch below displays.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed

        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Not GestioneMemoria.Clean_GC() Then

                Throw New Exception(ERROR_CLEAR_HM)

            End If

        Catch ex As Exception

            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' With any input filled, a confirmed answer drops the loaded record, clears every input and
    ''' restores the captions. With all inputs empty, the button closes the form, which then passes
    ''' through Me_Closing without a question.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click

        Try

            If CheckSomeTextIsNotEmpty() Then

                If VisualizzazioneMessaggi.MSG_QUESTION(WARNINGCANCELOPERATION, True) Then

                    _accessorioSpiaggia = Nothing

                    Clear(_txtDescrizione)
                    _bnInserisce.Text = _DG("06010504")
                    _bnAnnulla.Text = _DG("06010505")

                End If

            Else

                Me.Close()

            End If


        Catch ex As Exception

            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub
    ''' <summary>
    ''' Clears all inputs through ClearInput(Me) unless clean is False, then focuses startObject.
    ''' Focus is called late-bound because the parameter is typed Object.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)

        If clean Then

            OLD_FUNCTION.ClearInput(Me)

        End If
        startObject.Focus()
    End Sub
    ''' <summary>
    ''' Controls are matched by their exact type name, so classes derived from TextBox or ComboBox
    ''' are not counted. Any non-GroupBox top-level control makes the loop rescan every top-level
    ''' text box and combo box. An exception is shown and the function then returns the default
    ''' False.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            For Each c As Control In Me.Controls
                If c.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each cc As Control In c.Controls
                        If cc.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or cc.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If Not cc.Text = "" Then
                                Return True
                            End If
                        End If
                    Next
                Else
                    For Each cc As Control In Me.Controls
                        If cc.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or cc.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If Not cc.Text = "" Then
                                Return True
                            End If
                        End If
                    Next
                End If
            Next
            Return False
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Function

#End Region

#Region "SQL"

    ''' <summary>
    ''' Validation runs before any connection is opened, so a missing description or code never
    ''' reaches the database.
    ''' </summary>
    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click

        Dim sqlCmd As SqlClient.SqlCommand = Nothing

        If Not CheckIsEmpty() Then

            Try

                If IsNothing(_conn) Then

                    _conn = New SqlClient.SqlConnection

                End If

                _conn.ConnectionString = GestioneDB.getStringConnection(Applicativo.Retail)

                _conn.Open()

                sqlCmd = _conn.CreateCommand

                With sqlCmd

                    ' The branch is chosen only by the caption text. If the caption matches
                    ' neither key, the connection is opened and closed and nothing is executed.
                    If _bnInserisce.Text = _DG("06010506") Then

                        .CommandText = "SP_INSERT_ACCESSORI"
                        .CommandType = CommandType.StoredProcedure

                        AddParameter(sqlCmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                        AddParameter(sqlCmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                        ' GetProgIdForCode runs here, on the same open connection, while the
                        ' parameter list is being built. This sets _iCount before the insert
                        ' executes.
                        AddParameter(sqlCmd, "@progid", ParameterDirection.Input, GetProgIdForCode(_conn), SqlDbType.NChar, 8)
                        AddParameter(sqlCmd, "@descrizione", ParameterDirection.Input, _txtDescrizione.Text, SqlDbType.NVarChar, 250)
                        AddParameter(sqlCmd, "@sottodescrizione", ParameterDirection.Input, _txtSottodescrizione.Text, SqlDbType.NVarChar, 250)
                        AddParameter(sqlCmd, "@codice", ParameterDirection.Input, _txtCodice.Text, SqlDbType.NVarChar, 10)
                        AddParameter(sqlCmd, "@image", ParameterDirection.Input, _txtImmagine.Text, SqlDbType.NVarChar, 250)

                        ' The counter is written only when the insert reports affected rows. The
                        ' parameters are cleared because the same command object is reused, while
                        ' CommandType stays StoredProcedure.
                        If (.ExecuteNonQuery) > 0 Then

                            .Parameters.Clear()

                            .CommandText = "SP_INSERT_CONTATORE_ACCESSORI"
                            ' _iCount is passed as its string form with type Int and size 0, so
                            ' for example progid 42 is sent as "42".
                            AddParameter(sqlCmd, "@count", ParameterDirection.Input, _iCount.ToString, SqlDbType.Int, 0)
                            .ExecuteNonQuery()

                            Clear(_txtDescrizione)

                        Else

                            VisualizzazioneMessaggi.MSG_ERR(ERRORINSERTONTABLE, True)

                        End If

                    ElseIf _bnInserisce.Text = _DG("06010508") Then

                        .CommandText = "SP_UPDATE_ACCESSORI"
                        .CommandType = CommandType.StoredProcedure

                        ' The row is found by the stored record's Codice, sized NChar 16, while
                        ' the code text box goes in as the separate @codice value. Editing the
                        ' code field therefore changes a column and not the key.
                        AddParameter(sqlCmd, "@code", ParameterDirection.Input, _accessorioSpiaggia.Codice, SqlDbType.NChar, 16)
                        AddParameter(sqlCmd, "@descrizione", ParameterDirection.Input, _txtDescrizione.Text, SqlDbType.NVarChar, 250)
                        AddParameter(sqlCmd, "@sottodescrizione", ParameterDirection.Input, _txtSottodescrizione.Text, SqlDbType.NVarChar, 250)
                        AddParameter(sqlCmd, "@codice", ParameterDirection.Input, _txtCodice.Text, SqlDbType.NVarChar, 10)
                        AddParameter(sqlCmd, "@image", ParameterDirection.Input, _txtImmagine.Text, SqlDbType.NVarChar, 250)

                        ' Only a successful update leaves edit mode. On failure the record and
                        ' captions stay, so the user can retry.
                        If (.ExecuteNonQuery) > 0 Then

                            _accessorioSpiaggia = Nothing

                            Clear(_txtDescrizione)
                            _bnInserisce.Text = _DG("06010509")
                            _bnAnnulla.Text = _DG("06010510")

                        Else

                            VisualizzazioneMessaggi.MSG_ERR(ERRORUPDATEONTABLE & " ACCESSORI", True)

                        End If

                    End If

                End With

            Catch ex As Exception

                VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

            Finally

                OLD_FUNCTION.CheckConnection(_conn)

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reads the next identifier from an Int output parameter and returns it as text, which the
    ''' caller sends as NChar 8. Rethrowing lets the insert handler's Catch report the error before
    ''' the insert executes.
    ''' </summary>
    Private Function GetProgIdForCode(ByVal pConn As SqlClient.SqlConnection) As String

        Dim sqlCmd As SqlClient.SqlCommand = pConn.CreateCommand
        Dim sqlParamCount As New SqlClient.SqlParameter

        Try

            With sqlCmd

                .CommandText = "SP_SELECT_PROGID_ACCESSORI"
                .CommandType = CommandType.StoredProcedure

                sqlParamCount = AddParameter(sqlCmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)

                .ExecuteNonQuery()

            End With

        Catch ex As Exception

            Throw

        End Try

        ' _iCount is assigned after the Try, so only a successful call sets it. The counter
        ' written after the insert is the value read here.
        _iCount = CInt(sqlParamCount.Value)

        Return sqlParamCount.Value.ToString

    End Function

    ''' <summary>
    ''' Description is checked before code, and only the first missing field is reported. If an
    ''' exception occurs, the function returns the default False, so the insert goes ahead.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean

        Try

            If _txtDescrizione.Text = "" Then

                VisualizzazioneMessaggi.MSG_INFO(_DG("06010512"), True)
                Return True

            End If
            If _txtCodice.Text = "" Then

                VisualizzazioneMessaggi.MSG_INFO(_DG("06010514"), True)
                Return True

            End If

            Return False

        Catch ex As Exception

            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Function

    ''' <summary>
    ''' Opens the shared search dialog modally for the ACCESSORI table in Retail mode, with this
    ''' form as caller and no MDI container or offsets.
    ''' </summary>
    Private Sub _bnRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click

        Dim form As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "ACCESSORI", ValueCallerToReturned.SpiaggiaAccessori, ModalityQuery.SpiaggiaAccessori, "", Applicativo.Retail)
        form.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Delete runs only when a loaded record has a Codice. It does not check the affected-row
    ''' count, so the form resets even when no row matched.
    ''' </summary>
    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click

        Dim sqlCmd As SqlClient.SqlCommand = Nothing

        If Not IsNothing(_accessorioSpiaggia.Codice) Then

            Try

                If IsNothing(_conn) Then

                    _conn = New SqlClient.SqlConnection

                End If

                _conn.ConnectionString = GestioneDB.getStringConnection(Applicativo.Retail)

                _conn.Open()

                sqlCmd = _conn.CreateCommand

                With sqlCmd

                    .CommandText = "SP_DELETE_ACCESSORI"
                    .CommandType = CommandType.StoredProcedure

                    AddParameter(sqlCmd, "@code", ParameterDirection.Input, _accessorioSpiaggia.Codice, SqlDbType.NChar, 16)

                    .ExecuteNonQuery()

                End With

                ' The form is reset only after ExecuteNonQuery returns. A failed delete keeps the
                ' record and captions for another attempt.
                _accessorioSpiaggia = Nothing

                Clear(_txtDescrizione)
                _bnInserisce.Text = _DG("06010516")
                _bnAnnulla.Text = _DG("06010517")

            Catch ex As Exception

                VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

            Finally

                OLD_FUNCTION.CheckConnection(_conn)

            End Try
        End If
    End Sub

#End Region


    ''' <summary>
    ''' The path is blanked before the dialog opens, so cancelling leaves the image field empty. The
    ''' working directory is saved and restored because the file dialog can change it.
    ''' </summary>
    Private Sub _bnImmagine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnImmagine.Click
        Try
            Dim origDir As String

            _txtImmagine.Text = ""
            With _OpenFile
                origDir = Directory.GetCurrentDirectory
                .Filter = "File bitmap (.bmp)|*.bmp|JPEG(*.jpg)|*.jpg|PNG(*.png)|*.png"
                .InitialDirectory = AppParameters.Path + "\IMMAGINI"
                .Multiselect = False
                .Title = _DG("06010518")
                If .ShowDialog() = DialogResult.OK Then
                    _txtImmagine.Text = .FileName
                End If
                Directory.SetCurrentDirectory(origDir)
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
End Class
