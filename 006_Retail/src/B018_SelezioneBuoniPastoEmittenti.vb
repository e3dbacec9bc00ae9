' Collects a municipality, a payment type, a bank and a branch, then hands them back to the
' calling B017_SelezioneBuoniPasto form. The constructor sizes the form, sets up rescaling and
' captions, and pre-fills each field from stored procedures that return values through output
' parameters. The two combo boxes reload their lists from the database each time they drop down,
' and the bank and branch buttons open the generic search form Z010_RicercaGeneralizzata with this
' form as caller. Confirming checks the text and combo boxes inside the group boxes, copies them
' to the caller and sets its fInfo to True. Cancelling, or confirming a close, sets fInfo to
' False. Every database method shares the single _conn field: it reopens the connection and passes
' it to CheckConnection in its Finally block.
Imports ElriTor.VisualizzazioneMessaggi
Imports System.Data.SqlClient
Imports ElriTor.Values
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.GestioneErrori
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneConfig
Imports ElriTor.GestioneDB
Imports ElriTor.GestioneMemoria

Public Class B018_SelezioneBuoniPastoEmittenti
    ''' <summary>
    ''' Created in the constructor from the design size 455x289 against a 1024x768 reference, and
    ''' disposed and set to Nothing in FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

#Region "COSTANTI"
    Const NOMEFORM As String = "B018_SelezioneBuoniPastoEmittenti"
    Const MSGPREFX As String = "0037"
#End Region

#Region "VARIABILI MDI/FORM"
    Private _contenitoreMDI As Form = Nothing
    ''' <summary>
    ''' The closing, cancel and insert handlers cast this to B017_SelezioneBuoniPasto, so any other
    ''' caller type makes those casts throw, and the error is reported through MSG_ERR.
    ''' </summary>
    Private _chiamante As Object = Nothing
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing
#End Region
#Region "VARIABILI"
    Private _codBanca As String
    Private _codAgenzia As String
    ''' <summary>
    ''' Set only through the Banca property.
    ''' </summary>
    Private _banca As ElriTor.Values.Banca
    ''' <summary>
    ''' Set through the Agenzia property; _bnInserisce_Click overwrites its denominazione with the
    ''' branch text box before passing it to the caller.
    ''' </summary>
    Private _agenzia As ElriTor.Values.Agenzia
    Private _ds As DataSet

    ''' <summary>
    ''' One connection shared by every loader and handler. Setting ConnectionString or calling Open
    ''' on an already open SqlConnection throws, so each method relies on the previous one's Finally
    ''' having handed it to CheckConnection.
    ''' </summary>
    Private _conn As SqlConnection
    Private _comune As String
    Private _tipoPagamento As String
#End Region

#Region "PROPRIETà"

    ''' <summary>
    ''' Stores the bank and shows its denominazione in _txtBanca; any exception is reported through
    ''' MSG_ERR instead of reaching the code that set the property.
    ''' </summary>
    Public WriteOnly Property Banca() As ElriTor.Values.Banca
        Set(ByVal value As ElriTor.Values.Banca)
            Try
                _banca = value
                WriteTextValue(Me._txtBanca, value.denominazione)

            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as Banca, showing the branch denominazione in _txtAgenzia.
    ''' </summary>
    Public WriteOnly Property Agenzia() As ElriTor.Values.Agenzia
        Set(ByVal value As ElriTor.Values.Agenzia)
            Try
                _agenzia = value
                WriteTextValue(Me._txtAgenzia, value.denominazione)

            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property
#End Region

#Region "INIT/SHUTDOWN"

    ''' <summary>
    ''' The order matters: InitializeComponent must run before any control is touched, the offsets
    ''' must be stored before the rescale helper adds them to the title height and border width, and
    ''' the captions are set before the data loads fill the fields.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            ' This call is required by the Windows Form Designer.
            InitializeComponent()
            _chiamante = chiamante

            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 455
                .Height = 289

                Dim scale As Decimal = 8.25D
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(scale), .Font.Style)
                .Location = New Point(284, 224)

                ' Without an MDI container the offsets are zeroed so the rescale helper uses only
                ' the base title and border sizes; for example, offsetMDIY = 20 with no container
                ' adds 0, not 20, to the title height.
                If IsNothing(._contenitoreMDI) = False Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With

            '------------------------------------------------------------------------
            ' CREA E INIZIALIZZA LA CLASSE PER LA GESTIONE DEL RIDIMENSIONAMENTO 
            ' DELLA FINESTRE OTTIMIZZATO 
            '------------------------------------------------------------------------
            Me._CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 455, 289)
            CaricaImmagini()
            CaricaTesti()

            ' Passed ByRef to all three loaders. Each one sets it to -1 on failure and none resets
            ' it, so all three still run and one or more failures produce a single general error
            ' afterwards.
            Dim err_code As Integer = 0

            With Me
                ._ds = New DataSet
                .LoadComuneIniziale(err_code)
                .LoadTipoPagamentoIniziale(err_code)
                .LoadBancaAgenziaIniziale(err_code)

            End With


            ' The loaders only trace their exceptions, so this is the one message the user sees
            ' for any load failure.
            If err_code <> 0 Then

                Call MSG_ERR(ERROR_GENERAL, True)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try

            With Me
            End With


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Every caption key starts with "0037", the same value as MSGPREFX, and the validation
    ''' messages in CheckIsEmpty use the same prefix.
    ''' </summary>
    Private Sub CaricaTesti()

        Try

            With Me

                '------------------------------------------------------------------------
                '   T I T O L O
                '------------------------------------------------------------------------
                .Text = "   " & _DG("00370001")

                '------------------------------------------------------------------------
                '   R E C A P I T I
                '------------------------------------------------------------------------
                ._gbRecapiti.Text = _DG("00370002")
                ._lblComune.Text = _DG("00370003")


                '------------------------------------------------------------------------
                '   P A G A M E N T I 
                '------------------------------------------------------------------------
                ._gbPagamenti.Text = _DG("00370004")
                ._lblTipologie.Text = _DG("00370005")


                '------------------------------------------------------------------------
                '   B A N C A
                '------------------------------------------------------------------------
                ._gbDatiBanca.Text = _DG("00370006")
                ._lblBanca.Text = _DG("00370007")
                ._bnBanca.Text = _DG("00370008")
                ._lblAgenzia.Text = _DG("00370009")
                ._bnAgenzia.Text = _DG("00370010")

                '------------------------------------------------------------------------
                '   B O T T O N I
                '------------------------------------------------------------------------
                ._bnInserisce.Text = _DG("00370011")
                ._bnAnnulla.Text = _DG("00370012")


            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "PULSANTI DI SHUTDOWN"

    ''' <summary>
    ''' Asks for confirmation only when some text or combo box in a group box still holds text. Yes
    ''' sets the caller's fInfo to False and lets the close go ahead, No cancels the close, and if
    ''' every field is empty the form closes without touching fInfo.
    ''' </summary>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            If Me.CheckSomeTextIsNotEmpty = True Then
                If MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING, True) = True Then
                    CType(Me._chiamante, B017_SelezioneBuoniPasto).fInfo = False
                Else
                    e.Cancel = True

                End If

            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after the close is final: it releases the rescale helper, then turns a False result
    ''' from Clean_GC into an exception so it is reported like any other error.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            Call _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Clean_GC() = False Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub


    ''' <summary>
    ''' fInfo is set to False before Close because Close raises Me_Closing. That handler may prompt
    ''' again when fields are filled, and choosing No there keeps the form open with fInfo already
    ''' False.
    ''' </summary>
    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            CType(Me._chiamante, B017_SelezioneBuoniPasto).fInfo = False
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


#End Region

#Region "GESTIONE C O M B O"

    Private Sub LoadComuneIniziale(ByRef errCode As Short)
        Dim CMD As SqlCommand = Nothing
        Dim param As SqlParameter = Nothing

        Try

            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = getStringConnection(Applicativo.PuntoCassa)
            _conn.Open()

            'settaggio della classe per la connessione e esecuzione della stored
            CMD = _conn.CreateCommand

            With CMD
                .CommandText = "SP_SELECT_COMUNE_PRIMO_EMITTENTE"
                .CommandType = CommandType.StoredProcedure
                param = OLD_FUNCTION.AddParameter(CMD, "@comune", ParameterDirection.Output, "", SqlDbType.VarChar, 50)

                .ExecuteNonQuery()
            End With

            ' Clearing first ensures the combo box holds only the value returned by the procedure.
            Me._cmbComune.Items.Clear()

            WriteOnComboBox(Me._cmbComune, param.Value)
            WriteOnComboBoxValue(Me._cmbComune, param.Value)


        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)

            errCode = -1
        Finally
            CheckConnection(_conn)
        End Try
    End Sub


    Private Sub LoadTipoPagamentoIniziale(ByRef errCode As Short)
        Dim CMD As SqlCommand = Nothing
        Dim param As SqlParameter = Nothing

        Try

            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = getStringConnection(Applicativo.PuntoCassa)
            _conn.Open()

            'settaggio della classe per la connessione e esecuzione della stored
            CMD = _conn.CreateCommand

            With CMD
                .CommandText = "SP_SELECT_TIPOPAGAMENTO_PRIMO_EMITTENTE"
                .CommandType = CommandType.StoredProcedure
                param = OLD_FUNCTION.AddParameter(CMD, "@tipopagamento", ParameterDirection.Output, "", SqlDbType.NVarChar, 100)

                .ExecuteNonQuery()
            End With

            Me._cmbPagamenti.Items.Clear()

            WriteOnComboBox(Me._cmbPagamenti, param.Value)
            WriteOnComboBoxValue(Me._cmbPagamenti, param.Value)


        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)

            errCode = -1
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the bank and branch text boxes from two NVarChar(100) output parameters. Because
    ''' DBNull.Value.ToString() returns an empty string, an output left null leaves the box empty,
    ''' which CheckIsEmpty later reports.
    ''' </summary>
    Private Sub LoadBancaAgenziaIniziale(ByRef errCode As Short)
        Dim CMD As SqlCommand = Nothing
        Dim paramAgenzia As SqlParameter = Nothing
        Dim paramBanca As SqlParameter = Nothing

        Try

            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = getStringConnection(Applicativo.PuntoCassa)
            _conn.Open()

            'settaggio della classe per la connessione e esecuzione della stored
            CMD = _conn.CreateCommand

            With CMD
                .CommandText = "SP_SELECT_BANCA_AGENZIA_PRIMO_EMITTENTE"
                .CommandType = CommandType.StoredProcedure
                paramAgenzia = OLD_FUNCTION.AddParameter(CMD, "@agenzia", ParameterDirection.Output, "", SqlDbType.NVarChar, 100)
                paramBanca = OLD_FUNCTION.AddParameter(CMD, "@banca", ParameterDirection.Output, "", SqlDbType.NVarChar, 100)

                .ExecuteNonQuery()
            End With


            Me._txtBanca.Text = paramBanca.Value.ToString()
            Me._txtAgenzia.Text = paramAgenzia.Value.ToString()

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)

            errCode = -1
        Finally
            CheckConnection(_conn)
        End Try
    End Sub
#End Region

#Region "GESTIONE RICERCHE GENERALIZZATE"

    ''' <summary>
    ''' Opens the search form modally with the "BANCHE" mode and an empty filter, so this handler
    ''' does not restrict the bank search.
    ''' </summary>
    Private Sub _bnBanca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnBanca.Click
        Try
            Dim F As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "BANCHE", ValueCallerToReturned.banche, ModalityQuery.GestioneBuoniPasto, "", Applicativo.PuntoCassa)
            F.ShowDialog(Me)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' The connection is opened here so GetCodBanca can use it, and it stays open while the modal
    ''' search dialog is shown; Finally hands it to CheckConnection only after the dialog returns.
    ''' </summary>
    Private Sub _bnAgenzia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAgenzia.Click
        Dim CMD As SqlCommand = Nothing

        Try

            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = getStringConnection(Applicativo.PuntoCassa)
            _conn.Open()


            ' The branch search is filtered by the code looked up from the bank name, so without a
            ' bank name it shows an information message and skips the search.
            If Me._txtBanca.Text <> "" Then
                Dim F As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "AGENZIE", ValueCallerToReturned.agenzie, ModalityQuery.GestioneBuoniPasto, GetCodBanca(_conn, Me._txtBanca.Text), Applicativo.PuntoCassa)
                F.ShowDialog(Me)
            Else
                MSG_INFO(WARNING_ON_ISTITUTO_BANCARIO_IN_FORM_CLIENTI, True)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds the list each time it opens: it clears the items, adds an empty first entry, then
    ''' adds column 0 of every row. Picking the empty entry leaves the text blank, which
    ''' CheckIsEmpty flags on confirm.
    ''' </summary>
    Private Sub cmbComune_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbComune.DropDown
        Dim CMD As SqlCommand = Nothing

        Try

            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = getStringConnection(Applicativo.PuntoCassa)
            _conn.Open()
            CMD = _conn.CreateCommand

            With CMD
                .CommandText = "SP_SELECT_COMUNE"
                .CommandType = CommandType.StoredProcedure
                Dim myData As SqlDataReader = .ExecuteReader

                Me._cmbComune.Items.Clear()
                Me._cmbComune.Items.Add("")

                With myData
                    While .Read = True
                        WriteOnComboBox(Me._cmbComune, myData(0))
                    End While
                    ' The reader is closed before Finally so the connection is free when it goes
                    ' to CheckConnection.
                    .Close()
                End With

            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try

    End Sub

    ''' <summary>
    ''' Same reload pattern as cmbComune_DropDown, filling the payment types.
    ''' </summary>
    Private Sub cmbPagamenti_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbPagamenti.DropDown
        Dim CMD As SqlCommand = Nothing

        Try

            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = getStringConnection(Applicativo.PuntoCassa)
            _conn.Open()
            CMD = _conn.CreateCommand

            With CMD
                .CommandText = "SP_SELECT_TIPOLOGIEPAGAMENTI_FROM_DENOMINAZIONE"
                .CommandType = CommandType.StoredProcedure
                Dim myData As SqlDataReader = .ExecuteReader

                Me._cmbPagamenti.Items.Clear()
                Me._cmbPagamenti.Items.Add("")
                With myData
                    While .Read = True
                        WriteOnComboBox(Me._cmbPagamenti, myData(0))
                    End While
                    .Close()
                End With

            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' If Open itself failed, the state is not Open and CheckConnection is skipped.
            If _conn.State = ConnectionState.Open Then CheckConnection(_conn)
        End Try

    End Sub

    Private Function GetCodBanca(ByVal pConn As SqlConnection, ByVal Banca As String) As String

        Dim CMD As SqlCommand = pConn.CreateCommand
        Dim param As New SqlParameter


        Try
            With CMD
                .CommandText = "SP_SELECT_CODICE_FROM_BANCA"
                .CommandType = CommandType.StoredProcedure
                param = OLD_FUNCTION.AddParameter(CMD, "@value", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                AddParameter(CMD, "@denominazione", ParameterDirection.Input, Banca, SqlDbType.VarChar, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Throw
        End Try

        Return param.Value.ToString

    End Function

#End Region

#Region "INSERT"

    ''' <summary>
    ''' Runs only when CheckIsEmpty finds no empty field. It copies the four values to the caller
    ''' and sets fInfo to True, then clears the inputs and closes the form.
    ''' </summary>
    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Try
            If CheckIsEmpty() = False Then
                Me._comune = Me._cmbComune.Text
                Me._tipoPagamento = Me._cmbPagamenti.Text
                Me._agenzia.denominazione = Me._txtAgenzia.Text

                CType(Me._chiamante, B017_SelezioneBuoniPasto).Comune = Me._comune
                CType(Me._chiamante, B017_SelezioneBuoniPasto).Pagamento = Me._tipoPagamento
                CType(Me._chiamante, B017_SelezioneBuoniPasto).Agenzia = Me._agenzia.denominazione
                CType(Me._chiamante, B017_SelezioneBuoniPasto).fInfo = True

                ' ClearInput runs before Close. If it empties every field, Me_Closing neither
                ' prompts nor resets the fInfo just set to True.
                Me.Clear(Me._cmbComune, True)
                Me.Close()


            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' With clean = True it first runs ClearInput on the whole form. It always focuses startObject,
    ''' which is called late-bound because the parameter is typed Object.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean = True Then ClearInput(Me)

        startObject.Focus()
    End Sub

    ''' <summary>
    ''' Scans only group boxes that are direct children of the form, and only their direct TextBox
    ''' or ComboBox children, compared by exact type name so derived control types are skipped. The
    ''' first empty field found in Controls order shows its message, takes focus and returns True.
    ''' For example, a filled municipality with an empty _txtBanca shows message 00370505 and
    ''' focuses _txtBanca.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean

        Try

            For Each ctl As Control In Controls
                If ctl.GetType().ToString().Equals("System.Windows.Forms.GroupBox") Then


                    For Each ctl1 As Control In ctl.Controls
                        If ctl1.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or ctl1.GetType().ToString().Equals("System.Windows.Forms.ComboBox") Then
                            If ctl1.Text = "" Then
                                ' An empty control whose name is not one of these four is ignored
                                ' and the scan continues.
                                Select Case ctl1.Name
                                    Case "_cmbComune"
                                        MSG_INFO(_DG("00370501"), True)
                                        Me.Clear(Me._cmbComune, False)
                                        Return True
                                    Case "_cmbPagamenti"
                                        MSG_INFO(_DG("00370503"), True)
                                        Me.Clear(Me._cmbPagamenti, False)
                                        Return True
                                    Case "_txtBanca"
                                        MSG_INFO(_DG("00370505"), True)
                                        Me.Clear(Me._txtBanca, False)
                                        Return True
                                    Case "_txtAgenzia"
                                        MSG_INFO(_DG("00370507"), True)
                                        Me.Clear(Me._txtAgenzia, False)
                                        Return True
                                End Select


                            End If
                        End If
                    Next

                End If
            Next
            Return False
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Function

    ''' <summary>
    ''' Same scan as CheckIsEmpty with the opposite test: it returns True at the first text or combo
    ''' box holding any text, and False when all are empty.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try


            For Each ctl As Control In Controls
                If ctl.GetType().ToString().Equals("System.Windows.Forms.GroupBox") Then

                    For Each ctl1 As Control In ctl.Controls
                        If ctl1.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or ctl1.GetType().ToString().Equals("System.Windows.Forms.ComboBox") Then
                            If ctl1.Text <> "" Then
                                Return True
                            End If
                        End If
                    Next

                End If
            Next
            Return False
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Function

#End Region

End Class
