' Implements a login dialog: on construction it scales the form, loads images and captions, and
' fills the user list from a stored procedure, and any failure there shows the error and ends the
' application. A user is chosen from the list and a password typed, entered through a numeric
' keypad dialog, or taken from a scanned barcode. All three paths end in _btnEntra_Click. That
' handler checks the required fields and, when _VG_SafePay_state is set, runs the
' DISPOSITIVO_SafePay select, start and login steps. It then calls ACCESSOUTENTE_LOGIN and sets
' DialogResult to OK on success.
Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneErrori
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.Values
Imports ElriTor.VisualizzaFinestra
Imports ElriTor.GestioneMemoria
Imports ElriTor.GestioneImmagini
Imports ElriTor.GestioneDB
Imports LibreriaRegistratori

Public Class A005_LogForm

    Const NOMEFORM As String = "A005_LogForm"
    ''' <summary>
    ''' Caption keys are built by joining this prefix with a four-digit suffix, e.g. "0001" &amp;
    ''' "0002" gives "00010002".
    ''' </summary>
    Const MSGPREFX As String = "0001"

    Friend WithEvents _CLSrescaleForm As GestioneRidimensionamentoForm

    Dim _fStartApplication As Boolean

    Sub New(ByVal fStartApplication As Boolean)

        ' Set before the Try so the field has a defined value even if InitializeComponent throws.
        Me._CLSrescaleForm = Nothing

        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            'Cambio dimensione form
            Me._CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, ElriTor.Libreria_Impostazioni._VG_SCALING_titoloHeightFTW, ElriTor.Libreria_Impostazioni._VG_SCALING_bordoWidthFTW, ElriTor.Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, ElriTor.Libreria_Impostazioni._VG_SCALING_offsetFonts, ElriTor.Libreria_Impostazioni._VG_SCALING_antisbordo, 523, 406)

            ' Images and captions are set only after InitializeComponent has created the controls
            ' they write to.
            CaricaImmagini()
            CaricaTesti()

            'Panel Debug
            If ElriTor.Libreria_Impostazioni._VG_errMode = Values.ErrorMode.DEBUG Then
            End If

            Me._fStartApplication = fStartApplication
            Me.DialogResult = System.Windows.Forms.DialogResult.None 'Non chiude l'applicazione con la selezione dell'utente corrente

            ' Loaded last: CaricaListaUtenti rethrows its errors, so a database failure reaches
            ' the Catch below instead of leaving an empty list.
            Me.CaricaListaUtenti()

        Catch ex As Exception
            ' Any construction failure is shown, then the process is ended with Application.Exit
            ' and End, so no half-built login form is returned to the caller.
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))

            Application.Exit()
            End

        End Try

    End Sub

    Private Sub CaricaImmagini()

        Try

            With Me
                ' Paths are relative to _VG_imageRoot. An exception on one image skips the
                ' assignments after it in this block but does not stop construction.
                ._pcbIconSecurity.BackgroundImage = GetImmagine(_VG_imageRoot & "A005_LogForm\login.png")
                ._btnEsci.BackgroundImage = GetImmagine(_VG_imageRoot & "A005_LogForm\annulla.png")
                ._btnTastiera.BackgroundImage = GetImmagine(_VG_imageRoot & "A005_LogForm\tastiera.png")
                ._btnEntra.BackgroundImage = GetImmagine(_VG_imageRoot & "A005_LogForm\conferma.png")
            End With

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))

        End Try

    End Sub

    Private Sub CaricaTesti()

        Try

            With Me
                ' The title key is "00010001", and the caption is padded with three leading
                ' spaces.
                .Text = "   " + _DG(MSGPREFX & "0001")

                ._lblBarCode.Text = _DG(MSGPREFX & "0002")
                ._lblPassword.Text = _DG(MSGPREFX & "0003")
                ._lblNomeUtente.Text = _DG(MSGPREFX & "0004")


            End With

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))

        End Try

    End Sub

    Private Sub LogForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Click

    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        Try

            'Pulizia memoria
            If Not Clean_GC() Then
                ' A False result is turned into an exception only so the shared Catch reports it
                ' with ERROR_CLEAR_HM.
                Throw New Exception(ERROR_CLEAR_HM)
            End If


        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))

        End Try

    End Sub

    Private Sub Me_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        Try

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))

        End Try

    End Sub

    Private Sub Me_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged

        Try

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))

        End Try

    End Sub

#Region "Caricamento e formattazione combo"

    ''' <summary>
    ''' Uses the connection string for Applicativo.ACCESSO and runs SP_SELECT_NOME_UTENTE with no
    ''' transaction and no parameters. The first column of each row is added as text. Errors are
    ''' traced and rethrown to the constructor, and the Finally releases the connection in every
    ''' case.
    ''' </summary>
    Private Sub CaricaListaUtenti()
        Dim myConnection As New SqlClient.SqlConnection()
        Dim myReader As SqlClient.SqlDataReader = Nothing

        ' Cleared first so the list holds only the rows read by this call.
        _lstNomeUtente.Items.Clear()

        Try
            'APRO CONNESSIONE
            myConnection.ConnectionString = GetStringConnection(Applicativo.ACCESSO)
            myConnection.Open()

            'Eseguo query
            Dim myTrans As SqlClient.SqlTransaction = Nothing
            Dim sp_name As String = "SP_SELECT_NOME_UTENTE"
            Dim sp_param As SqlClient.SqlParameter() = Nothing

            FillReaderBySPInTransazione(myConnection, myTrans, sp_name, sp_param, myReader)
            While myReader.Read

                'carico il listBox
                _lstNomeUtente.Items.Add(myReader.Item(0).ToString)

            End While

            myReader.Dispose()

        Catch ex As Exception
            Call TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Throw ex

        Finally
            'DISTRUGGO Connection
            Call DestroyConnection(myConnection)

        End Try

    End Sub

    Private Sub _lstNomeUtente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lstNomeUtente.Click
        Try

            ' Picking a name moves the cursor to the password box so typing can follow straight
            ' away.
            _txtPassword.Focus()

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))

        End Try

    End Sub

#End Region

    Private Sub _txtPassword_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtPassword.KeyPress
        Try

            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then

                ' The key is marked handled so the TextBox does not process it further. The login
                ' then runs with Nothing arguments, which _btnEntra_Click does not read.
                e.Handled = True

                'Esegui la login
                _btnEntra_Click(Nothing, Nothing)

            End If

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))

        End Try

    End Sub

    Private Sub _btnEntra_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnEntra.Click

        Try
            ' Nothing below runs unless a user is selected and the password is not empty.
            If ControlloCampiObbligatori() Then

                'SAFEPAY inizializzazione
                If _VG_SafePay_state Then
                    ' The stop call comes before select on every attempt, including retries after
                    ' an earlier failure. _VG_SafePay_diagnostic records the step reached: 0, 1 or
                    ' 2 while a step is attempted, 3 when all succeed. On any failure, the
                    ' password is cleared, a message is shown and ACCESSOUTENTE_LOGIN is never
                    ' called.
                    Call DISPOSITIVO_SafePay.SafePay_ProtocolStop()

                    'Select protocol SafePay
                    _VG_SafePay_diagnostic = 0
                    If DISPOSITIVO_SafePay.SafePay_ProtocolSelect() <> 0 Then
                        Me._txtPassword.Text = ""
                        Me._txtPassword.Focus()
                        MSG_INFO("Selezione protocollo su SafePay non riuscita.")
                        Exit Sub
                    End If

                    'start transazione SafePay
                    _VG_SafePay_diagnostic = 1
                    ' Unlike select and login, which need exactly 0, start counts as successful
                    ' only for a result greater than 0, so 0 fails here.
                    If DISPOSITIVO_SafePay.SafePay_ProtocolStart() <= 0 Then
                        Me._txtPassword.Text = ""
                        Me._txtPassword.Focus()
                        MSG_INFO("Start protocollo su SafePay non riuscita.")
                        Exit Sub
                    End If

                    'Log in SafePay
                    _VG_SafePay_diagnostic = 2
                    If DISPOSITIVO_SafePay.SafePay_LogIn(_lstNomeUtente.SelectedItem) <> 0 Then
                        Me._txtPassword.Text = ""
                        Me._txtPassword.Focus()
                        MSG_INFO("Log In su SafePay non riuscito.")
                        Exit Sub
                    End If

                    _VG_SafePay_diagnostic = 3

                End If

                ' The selected list item and the typed password are checked together. Setting
                ' DialogResult to OK closes the dialog when it was shown with ShowDialog. A wrong
                ' password only clears the box, and the form stays open.
                If ACCESSOUTENTE_LOGIN(_lstNomeUtente.SelectedItem, _txtPassword.Text) Then

                    Me.DialogResult = System.Windows.Forms.DialogResult.OK

                Else
                    'Login non riuscita
                    Me._txtPassword.Text = ""
                    Me._txtPassword.Focus()
                    MSG_INFO(PASSWORD_UTENTE_NON_CORRETTA)
                End If

            End If

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))

        End Try

    End Sub

    Private Function ControlloCampiObbligatori() As Boolean
        Dim retValue As Boolean = True

        Try

            ' Select Case True stops at the first true case. With no user and no password, only
            ' the missing-user message is shown and focus goes to the list.
            Select Case True

                Case _lstNomeUtente.SelectedIndex < 0
                    MSG_INFO(ERROR_NOME_UTENTE_NON_FORNITO)
                    _lstNomeUtente.Focus()
                    retValue = False

                ' Only an exactly empty string fails here, so a password of spaces passes this
                ' check.
                Case _txtPassword.Text.Equals("")
                    MSG_INFO(PASSWORD_UTENTE_NON_FORNITA)
                    _txtPassword.Focus()
                    retValue = False

            End Select

        Catch ex As Exception
            Call TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            ' The error is traced, not shown, and the caller's Catch displays it.
            Throw ex

        End Try

        Return retValue

    End Function

    Private Sub _txtBarcode_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtBarcode.KeyPress

        Try
            Dim numUtente As String

            Dim numPassword As String

            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then

                e.Handled = True

                'Effettua la login
                numUtente = ""
                numPassword = ""
                ' Both strings are reset before the call, and on a True result they are used as
                ' the user name and password.
                If ACCESSOUTENTE_CREDENZIALI_DA_BARCODE(Me._txtBarcode.Text, numUtente, numPassword) Then
                    ' The loop does not stop at a match, so with duplicate names the last one is
                    ' selected. If nothing matches, no user stays selected.
                    _lstNomeUtente.SelectedIndex = -1
                    For i = 0 To _lstNomeUtente.Items.Count - 1
                        If _lstNomeUtente.Items(i).ToString = numUtente Then
                            ' If no name matches, SelectedIndex stays -1, and
                            ' ControlloCampiObbligatori then stops the login with the missing-user
                            ' message.
                            _lstNomeUtente.SelectedIndex = i
                        End If
                    Next

                    _txtPassword.Text = numPassword

                    ' The barcode box is emptied before the login, so a failed login leaves it
                    ' ready for the next scan.
                    _txtBarcode.Text = ""

                    _btnEntra_Click(Nothing, Nothing)
                Else
                    ' A rejected barcode clears the selection and both text boxes, so no
                    ' half-filled credentials remain.
                    MSG_INFO(_DG("00010501"), True)

                    _lstNomeUtente.SelectedIndex = -1
                    _txtPassword.Text = ""
                    _txtBarcode.Text = ""

                End If

            End If

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))

        End Try

    End Sub

    Private Sub _btnEsci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnEsci.Click
        Try

            ' Closing here does not set DialogResult to OK, so the caller does not see a
            ' successful login.
            Me.Close()

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))

        End Try

    End Sub


    '****************************************************************
    ' GESTIONE TASTIERINO NUMERICO PWD 
    '****************************************************************
    Friend WithEvents _tastNum As TastierinoNumericoPWD

    ''' <summary>
    ''' Written by the keypad's event handlers while its modal dialog is open, and read in
    ''' _btnTastiera_Click after ShowDialog returns.
    ''' </summary>
    Private _bufferTastierino As String
    Private _bufferAnnulloTastierino As Boolean

    Sub RicezioneDaTastierino(ByVal password As String) Handles _tastNum.valoreConfermato
        Try
            Me._bufferTastierino = password


        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))

        End Try

    End Sub

    Sub ValoreCambiatoDaTastierino(ByVal password As String) Handles _tastNum.valoreCambiato
        Try


        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))

        End Try

    End Sub

    Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try

            ' A cancel only sets this flag, and the password box is left unchanged.
            Me._bufferAnnulloTastierino = True


        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))

        End Try

    End Sub

    Private Sub _btnTastiera_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnTastiera.Click

        Try
            'Tastierino numerico
            Me._bufferTastierino = ""
            Me._bufferAnnulloTastierino = False

            Me._tastNum = New TastierinoNumericoPWD(Me.ParentForm, _DG("00010504"), "", 10, True)
            Me._tastNum.ShowDialog()
            ' The keypad is disposed and the field cleared after each use, and a new one is
            ' created on the next click.
            Me._tastNum.Dispose()
            Me._tastNum = Nothing

            If Not Me._bufferAnnulloTastierino Then

                Me._txtPassword.Text = Me._bufferTastierino

                ' The login starts on its own only if a user is already selected and the password
                ' is not blank after trimming. Otherwise the box is just filled.
                If Me._lstNomeUtente.SelectedIndex > -1 And Me._txtPassword.Text.Trim <> "" Then _btnEntra_Click(Nothing, Nothing)

            End If

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))

        End Try
    End Sub



End Class
