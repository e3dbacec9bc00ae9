' Manages bank records and their lists of agencies through stored procedures on the RETAIL
' database: it looks them up, inserts, updates and deletes them. A bank chosen in the search
' dialog is loaded through the public banca property, and agencies picked in a second dialog are
' added through the Agenzia property. The caption of the insert button serves as the form's mode:
' the save handler compares it with message strings to choose between insert and update, and other
' handlers rewrite it after each operation. Every database operation reuses the shared connection
' _conn, reopens it and passes it to CheckConnection in a Finally block. Inserting reads a
' progressive id, writes the bank, its agencies and the counter, and commits them in one
' transaction.
Imports ElriTor
Imports ElriTor.Values
Imports ElriTor.AppParameters
Imports System.ComponentModel

Public Class A060_Banche
    ''' <summary>
    ''' Created in the constructor with the form's design size and disposed in FormClosed, so it
    ''' lives exactly as long as the open form.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A053_EdicolaImportazioniRalretor"
    ''' <summary>
    ''' Matches the prefix of every message key passed to _DG in this form, such as "00120001".
    ''' </summary>
    Private Const MSGPREFX As String = "0012"

    ''' <summary>
    ''' When an MDI container is given, the form becomes its child and the offsets below shift the
    ''' title and border values passed to the rescaler.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ''' <summary>
    ''' Set to True when a loaded bank has agencies or an inserted bank was saved with agencies;
    ''' cleared after a successful update.
    ''' </summary>
    Dim _binage As Boolean
    Dim _codbanca As String
    ''' <summary>
    ''' Record supplied through the banca property; its codice is the key for update and delete, and
    ''' it is emptied after either succeeds, which blocks a second delete.
    ''' </summary>
    Dim _banca As ElriTor.Values.Banca
    Dim _ds As DataSet
    Dim _da As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Created on first use and shared by all database methods; the connection string is assigned
    ''' again before every Open.
    ''' </summary>
    Dim _conn As SqlClient.SqlConnection
    ''' <summary>
    ''' Progressive id read by GetProgIdForCode, later passed to the counter procedure, so that call
    ''' must come first.
    ''' </summary>
    Dim _iCount As Integer

    '****
    '*** COSTRUTTORE FORM CON PARAMETRI
    '****
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)


        ' Errors during construction are only reported, so the form can still be shown partly set
        ' up.
        MyBase.New()
        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            With Me
                ' 435 by 473 is also the design size given to the rescaler below, so the two must
                ' change together.
                .Width = 435
                .Height = 473
                .Font = New System.Drawing.Font(.Font.FontFamily, CSng(8.25D), .Font.Style)

                ' An MDI child starts at the container's origin; a standalone form uses fixed
                ' screen coordinates.
                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(294, 132) 'giusto a occhio.... magari possiamo salvare in qualche modo le ultime coordinate
                End If

                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without a container the offsets are zeroed, so the rescaler gets the plain
                    ' title height and border width.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With

            ' 1024 by 768 is the reference screen size; the MDI offsets are added to the title
            ' height and border width.
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me,
                                                                        1024,
                                                                        768,
                                                                        _VG_SCALING_titoloHeightFTW + _offsetMDIY,
                                                                        _VG_SCALING_bordoWidthFTW + _offsetMDIX,
                                                                        _VG_SCALING_bordoHeightFTW,
                                                                        _VG_SCALING_offsetFonts,
                                                                        _VG_SCALING_antisbordo, 435, 473)

            'chiamo il metodo per il reperimento degli helps button name and text e ToolTip
            CaricaImmagini()
            CaricaTesti()

            If _VG_errMode = Values.ErrorMode.DEBUG Then

            End If
            _ds = New DataSet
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

    Private Sub CaricaTesti()
        Try
            With Me
                ' The leading spaces in the title come before the text resolved from key 00120001.
                .Text = "   " + _DG("00120001")

                ._lblCodice.Text = _DG("00120002")
                ._lblDenominazione.Text = _DG("00120003")
                ._lblComune.Text = _DG("00120004")
                ._lblAbi.Text = _DG("00120005")
                ._lblAgenzie.Text = _DG("00120006")
                ._chkAgenzia.Text = _DG("00120007")
                ._bnAgenzia.Text = _DG("00120008")
                ._bnInserisce.Text = _DG("00120009")
                ._bnElimina.Text = _DG("00120010")
                ._bnRicerca.Text = _DG("00120011")
                ._bnAnnulla.Text = _DG("00120012")
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

  
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' Asks for confirmation only when the insert caption equals message 00120512 and some
            ' input still holds text; a negative answer cancels the close.
            If _bnInserisce.Text = _DG("00120512") And CheckSomeTextIsNotEmpty() Then
                If Not MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING, True) Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Releases the rescaler; a False result from Clean_GC is raised as an error and only
            ' reported, so the form still closes.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not GestioneMemoria.Clean_GC() Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            ' One button does two jobs: with data entered it asks, then clears all inputs and
            ' restores the idle captions; with every input empty it closes the form.
            If CheckSomeTextIsNotEmpty() Then
                If MSG_QUESTION(WARNINGCANCELOPERATION, True) Then
                    Clear(_txtDenominazionebanca, True)
                    _bnInserisce.Text = _DG("00120513")
                    _bnAnnulla.Text = _DG("00120514")

                End If
            Else
                Me.Close()
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' With clean True it empties the comune combo and all inputs through ClearInput; with clean
    ''' False it only moves focus, which the validators use to point at the missing field.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional clean As Boolean = True)
        If clean Then
            If _cmbComune.Text <> "" Then
                _cmbComune.Text = ""
            End If
            ClearInput(Me)
        End If
        startObject.Focus()
    End Sub

    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            For Each aControl As Control In Me.Controls
                ' Types are matched by their exact full name, so a control derived from TextBox or
                ' ComboBox is not counted.
                If aControl.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each sunControl As Control In aControl.Controls
                        If sunControl.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or sunControl.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If sunControl.Text <> "" Then
                                Return True
                            End If
                        End If
                    Next
                Else
                    ' For each top-level control that is not a GroupBox, all top-level controls
                    ' are scanned again for a TextBox or ComboBox with text.
                    For Each sunControl As Control In Me.Controls
                        If sunControl.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or sunControl.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            ' Any non-empty text counts, so a field holding only spaces makes the
                            ' result True.
                            If sunControl.Text <> "" Then
                                Return True
                            End If
                        End If
                    Next
                End If
            Next
            ' On an exception the error is reported and the function returns the default False, as
            ' if every field were empty.
            Return False

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Function

#Region "Funzioni"

    Private Sub LoadCombo(ByVal c As ComboBox, ByVal tb As DataTable)
        Try
            c.Items.Clear()
            ' The blank first entry lets the user choose nothing; each row contributes only its
            ' first column.
            c.Items.Add("")
            For Each itm As DataRow In tb.Rows
                WriteOnComboBox(c, itm(0).ToString)
            Next
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Function GetProgIdForCode(ByVal pConn As SqlClient.SqlConnection, ByVal trans As SqlClient.SqlTransaction) As String

        Dim pCmd As SqlClient.SqlCommand = pConn.CreateCommand
        Dim param As New SqlClient.SqlParameter
        Try
            With pCmd
                .Transaction = trans
                .CommandText = "SP_SELECT_PROGID_BANCHE"
                .CommandType = CommandType.StoredProcedure
                ' The output parameter is an Int of size 4 and starts at 0; the procedure assigns
                ' the id.
                param = AddParameter(pCmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 4)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            ' Rethrown after reporting so the catch in Insertbanca sets errCode and the
            ' transaction is never committed.
            Throw
        End Try
        ' param.Value is read after the Try block, only when the call succeeded.
        _iCount = param.Value
        ' The id is kept in _iCount for the counter procedure and returned as text for the @progid
        ' parameter.
        Return param.Value.ToString
    End Function

#End Region


#Region "Banche"


    Private Function CheckIsEmptyForDelete() As Boolean
        Try
            ' A missing code shows a two-line message and returns True to stop the delete;
            ' otherwise the function returns the default False.
            If _txtCodbanca.Text.Equals("") Then
                MSG_INFO(_DG("00120501") + ControlChars.NewLine + _DG("00120502"), True)
                Clear(_txtDenominazionebanca, False)
                Return True
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Function

    Private Function CheckIsEmpty() As Boolean
        Try
            ' Checks name, ABI and comune in that order and stops at the first empty one; for
            ' example, with the name filled and ABI empty it shows 00120506, focuses ABI and
            ' returns True.
            If _txtDenominazionebanca.Text = "" Then
                MSG_INFO(_DG("00120504"), True)
                Clear(_txtDenominazionebanca, False)
                Return True
            End If
            If _txtAbi.Text = "" Then
                MSG_INFO(_DG("00120506"), True)
                Clear(_txtAbi, False)
                Return True
            End If
            If _cmbComune.Text = "" Then
                MSG_INFO(_DG("00120508"), True)
                Clear(_cmbComune, False)
                Return True
            End If
            Return False
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Function

    ''' <summary>
    ''' Entry point on this form for a chosen bank: it fills every field, loads the agencies when
    ''' the record has them, and switches the captions to edit mode with delete enabled.
    ''' </summary>
    Public WriteOnly Property banca() As ElriTor.Values.Banca

        Set(ByVal value As ElriTor.Values.Banca)
            Try
                _banca = value
                _codbanca = value.codice
                WriteTextValue(_txtCodbanca, value.codice)
                WriteTextValue(_txtDenominazionebanca, value.denominazione)
                WriteTextValue(_txtAbi, value.abi)
                WriteOnComboBoxValue(_cmbComune, value.nomecomune)
                _chkAgenzia.Checked = value.withagenzia
                ' _binage is only set to True here and is never reset when the record has no
                ' agencies.
                If _chkAgenzia.Checked Then
                    FillAgenzieList(value.codice)
                    _binage = True
                End If
                _bnInserisce.Text = _DG("00120510")
                _bnElimina.Enabled = True
                _bnAnnulla.Text = _DG("00120511")
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Replaces the list with the DENOMINAZIONE column of every agency row that the procedure
    ''' returns for the bank code.
    ''' </summary>
    Private Sub FillAgenzieList(ByVal code As String)
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim risp As SqlClient.SqlDataReader
        Try
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = getStringConnection(Applicativo.RETAIL)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_AGENZIE_BYCODEARTICOLO"
                .CommandType = CommandType.StoredProcedure
                ' The code is sent as NChar of length 16, the same width as the @code output of
                ' the insert procedure.
                AddParameter(cmd, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 16)
            End With
            risp = cmd.ExecuteReader
            _lstListaAgenzia.Items.Clear()
            While risp.Read
                With Me._lstListaAgenzia
                    .BeginUpdate()
                    .Items.Add(risp("DENOMINAZIONE"))
                    .EndUpdate()
                End With
            End While
            risp.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    Private Sub _cmbComune_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbComune.DropDown
        ' Each drop-down reloads the list, using the text already typed as the filter prefix.
        CaricaListaComuni(_cmbComune)
    End Sub

    Private Sub _cmbComune_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbComune.LostFocus
        If _cmbComune.Text <> "" Then
            CaricaListaComuni(_cmbComune)
            ' Index 0 is the blank entry added by CaricaListaComuni, so index 1 is the first real
            ' match; for example, typed text with two matches becomes the first match, and text
            ' with none is cleared.
            If _cmbComune.Items.Count > 1 Then
                _cmbComune.Text = _cmbComune.Items(1)
            Else
                _cmbComune.Text = ""
            End If
        End If
    End Sub

    Private Sub CaricaListaComuni(ByRef cmbLista As ComboBox)
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim risp As SqlClient.SqlDataReader
        Try
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = getStringConnection(Applicativo.RETAIL)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_COMUNE"
                .CommandType = CommandType.StoredProcedure
                ' The combo's current text is the prefix filter; an empty text passes an empty
                ' prefix.
                AddParameter(cmd, "@prefx", ParameterDirection.Input, cmbLista.Text, SqlDbType.NVarChar, 100)
                risp = .ExecuteReader
                cmbLista.Items.Clear()
                cmbLista.Items.Add("")
                While risp.Read
                    WriteOnComboBox(cmbLista, risp(0))
                End While
                risp.Close()
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    Private Sub _bnRicercaBanca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Try
            ' Me is passed as the caller with ValueCallerToReturned.BANCHE in search mode, and the
            ' dialog is shown modally.
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "BANCHE", ValueCallerToReturned.BANCHE, ModalityQuery.RICERCA, "", Applicativo.RETAIL)
            ricerca.ShowDialog(Me)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs one insert per list item inside the caller's transaction and clears the parameters each
    ''' time because the same command is reused; it returns no explicit value.
    ''' </summary>
    Private Function InsertAgenzie(ByVal pcmd As SqlClient.SqlCommand, ByVal code As String, ByVal trans As SqlClient.SqlTransaction) As Integer
        Try
            With pcmd
                .Transaction = trans
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_INSERT_AGENZIA_FOR_BANCA"
                For i As Integer = 0 To _lstListaAgenzia.Items.Count - 1
                    .Parameters.Clear()
                    AddParameter(pcmd, "@key", ParameterDirection.Input, Radice.ToUpper, SqlDbType.NChar, 3)
                    AddParameter(pcmd, "@keyaz", ParameterDirection.Input, Azienda.ToUpper, SqlDbType.NChar, 3)
                    AddParameter(pcmd, "@codebanca", ParameterDirection.Input, code, SqlDbType.NVarChar, 0)
                    AddParameter(pcmd, "@agenzia", ParameterDirection.Input, _lstListaAgenzia.Items(i), SqlDbType.NVarChar, 0)
                    .ExecuteNonQuery()
                Next
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            ' Rethrown so Insertbanca's catch sets errCode and skips the commit.
            Throw
        End Try

    End Function

    Private Sub DeletebancaFromAgenziebanche(ByVal pCmd As SqlClient.SqlCommand, ByVal code As String, ByVal trans As SqlClient.SqlTransaction)
        Try
            ' The command passed in is replaced by a new one on _conn, enlisted in the same
            ' transaction.
            pCmd = _conn.CreateCommand
            With pCmd
                .Transaction = trans
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_DELETE_BANCHE_AGENZIE"
                .Parameters.Clear()
                AddParameter(pCmd, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            ' Errors are only reported here, so UpdateAgenzie goes on inserting even if the old
            ' links were not removed.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the bank's agencies with the list's current contents: it deletes every link for the
    ''' code, then inserts one row per list item.
    ''' </summary>
    Private Function UpdateAgenzie(ByVal pcmd As SqlClient.SqlCommand, ByVal code As String, ByVal trans As SqlClient.SqlTransaction) As Integer

        Try
            DeletebancaFromAgenziebanche(pcmd, code, trans)
            pcmd = _conn.CreateCommand
            With pcmd
                .Transaction = trans
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_INSERT_AGENZIA_FOR_BANCA"
                For i As Integer = 0 To _lstListaAgenzia.Items.Count - 1
                    .Parameters.Clear()
                    AddParameter(pcmd, "@key", ParameterDirection.Input, Radice.ToUpper, SqlDbType.NChar, 3)
                    AddParameter(pcmd, "@keyaz", ParameterDirection.Input, Azienda.ToUpper, SqlDbType.NChar, 3)
                    AddParameter(pcmd, "@codebanca", ParameterDirection.Input, code, SqlDbType.NVarChar, 0)
                    AddParameter(pcmd, "@agenzia", ParameterDirection.Input, _lstListaAgenzia.Items(i), SqlDbType.NVarChar, 0)
                    .ExecuteNonQuery()
                Next
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Throw
        End Try
    End Function

    ''' <summary>
    ''' The connection is opened and a ReadUncommitted transaction begun before the mode is known;
    ''' if the caption matches neither mode string, nothing is executed.
    ''' </summary>
    Private Sub _bnInsertBanca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Dim cmd As SqlClient.SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = getStringConnection(Applicativo.RETAIL)
            _conn.Open()
            Dim trans As SqlClient.SqlTransaction = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)
            cmd = _conn.CreateCommand

            If _bnInserisce.Text = _DG("00120515") Then
                If CheckIsEmpty() = False Then
                    Dim errCode As Integer = 0
                    Me.Insertbanca(cmd, trans, errCode)
                    ' Exit Sub still runs the Finally block, so the connection is passed to
                    ' CheckConnection on every path.
                    If errCode <> 0 Then Exit Sub
                    _bnAgenzia.Enabled = True
                    ' Records whether the bank just saved has agencies before the inputs are
                    ' cleared.
                    If _chkAgenzia.Checked Then
                        _binage = True
                    Else
                        _binage = False
                    End If
                    Clear(_txtDenominazionebanca, True)
                End If
            ElseIf _bnInserisce.Text = _DG("00120516") Then
                Dim errCode As Integer = 0
                Updatebanca(cmd, trans, errCode)
                If errCode <> 0 Then Exit Sub
                ' After an update the edit state is reset: agency button off, _binage False, no
                ' current code.
                _bnAgenzia.Enabled = False
                _binage = False
                _codbanca = ""
                Clear(_txtDenominazionebanca, True)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Reuses the insert command, keeping its transaction and stored-procedure type, and passes the
    ''' id stored in _iCount; errors are only reported, so the commit still happens.
    ''' </summary>
    Private Sub IncrementaContatoreBanche(ByVal pCmd As SqlClient.SqlCommand)
        Try

            With pCmd
                .Parameters.Clear()
                .CommandText = "SP_INSERT_CONTATOREBANCHE"
                AddParameter(pCmd, "@count", ParameterDirection.Input, _iCount.ToString(), SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Insertbanca(ByVal pCmd As SqlClient.SqlCommand, ByVal trans As SqlClient.SqlTransaction, ByRef errCode As Integer)
        Try
            With pCmd
                .Transaction = trans
                .CommandText = "SP_INSERT_BANCHE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(pCmd, "@key", ParameterDirection.Input, Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(pCmd, "@keyaz", ParameterDirection.Input, Azienda.ToUpper, SqlDbType.NChar, 3)
                ' The id is read during parameter building, on the same connection and
                ' transaction, so it comes from the work still in progress.
                AddParameter(pCmd, "@progid", ParameterDirection.Input, Me.GetProgIdForCode(_conn, trans), SqlDbType.NChar, 8)
                AddParameter(pCmd, "@denominazione", ParameterDirection.Input, _txtDenominazionebanca.Text, SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@nomecomune", ParameterDirection.Input, _cmbComune.Text, SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@abi", ParameterDirection.Input, _txtAbi.Text, SqlDbType.NVarChar, 0)
                AddParameter(pCmd, "@withagenzia", ParameterDirection.Input, _chkAgenzia.Checked, SqlDbType.Bit, 0)
                AddParameter(pCmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 0)
                Dim param As SqlClient.SqlParameter = _
                     AddParameter(pCmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                ' A positive row count counts as success; agencies and counter are written before
                ' the single commit, so all the writes belong to one transaction.
                If .ExecuteNonQuery > 0 Then
                    If _chkAgenzia.Checked = True Then
                        Call InsertAgenzie(pCmd, param.Value, trans)
                    End If
                    Call IncrementaContatoreBanche(pCmd)
                    _codbanca = param.Value
                    trans.Commit()
                Else
                    ' errCode 1 tells the click handler to stop without clearing the form.
                    errCode = 1
                    MSG_ERR(ERROR_GENERAL, True)
                End If
            End With
        Catch ex As Exception
            errCode = 1
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Updatebanca(ByVal pCmd As SqlClient.SqlCommand, ByVal trans As SqlClient.SqlTransaction, ByRef errCode As Integer)
        Try
            With pCmd
                .Transaction = trans
                .CommandText = "SP_UPDATE_BANCHE"
                .CommandType = CommandType.StoredProcedure
                ' Keyed on the code of the record loaded through the banca property, so a bank
                ' must be loaded first.
                AddParameter(pCmd, "@code", ParameterDirection.Input, _banca.codice, SqlDbType.NChar, 0)
                AddParameter(pCmd, "@denominazione", ParameterDirection.Input, _txtDenominazionebanca.Text, SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@nomecomune", ParameterDirection.Input, _cmbComune.Text, SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@abi", ParameterDirection.Input, _txtAbi.Text, SqlDbType.NVarChar, 0)
                AddParameter(pCmd, "@withagenzia", ParameterDirection.Input, _chkAgenzia.Checked, SqlDbType.Bit, 0)
                AddParameter(pCmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 0)
                If .ExecuteNonQuery > 0 Then
                    ' Agencies are rewritten only while the checkbox is ticked.
                    If _chkAgenzia.Checked Then
                        UpdateAgenzie(pCmd, _banca.codice, trans)
                    End If
                    trans.Commit()
                    _bnInserisce.Text = _DG("00120517")
                    _bnAnnulla.Text = _DG("00120518")
                    ' Emptying the code after the commit makes the delete handler exit until
                    ' another bank is loaded.
                    _banca.codice = ""
                Else
                    errCode = 1
                    MSG_ERR(ERROR_GENERAL, True)
                End If
            End With
        Catch ex As Exception
            errCode = 1
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _chkAgenzia_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chkAgenzia.CheckStateChanged
        Try
            ' Unticking empties the agency list, so any agencies not yet saved are lost.
            If _chkAgenzia.Checked Then
                _lstListaAgenzia.Enabled = True
                _bnAgenzia.Enabled = True
            Else
                _lstListaAgenzia.Enabled = False
                _lstListaAgenzia.Items.Clear()
                _lstListaAgenzia.Enabled = False
                _bnAgenzia.Enabled = False
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnAgenzia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAgenzia.Click
        Try
            ' Opens the same dialog in agency-management mode; each pick is expected back through
            ' the Agenzia property.
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "AGENZIE", ValueCallerToReturned.AGENZIE, ModalityQuery.GestioneAgenzie, "", Applicativo.RETAIL)
            ricerca.ShowDialog(Me)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Public WriteOnly Property Agenzia() As ElriTor.Values.Agenziaexist
        Set(ByVal value As ElriTor.Values.Agenziaexist)
            Try
                ' Contains compares list items with the name, so an identical name is refused and
                ' message 00120519 is shown instead.
                If Not _lstListaAgenzia.Items.Contains(value.denominazione) Then
                    With Me._lstListaAgenzia
                        .BeginUpdate()
                        .Items.Add(value.denominazione)
                        .EndUpdate()
                    End With
                Else
                    MSG_INFO(_DG("00120519"), True)
                End If
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try

        End Set
    End Property

    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Dim cmd As SqlClient.SqlCommand = Nothing
        ' Both checks run before the connection is opened: an empty code field and an empty record
        ' code each stop the delete.
        If CheckIsEmptyForDelete() Then Exit Sub
        If _banca.codice = "" Then Exit Sub
        Try
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = getStringConnection(Applicativo.RETAIL)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                ' A single call with no transaction; the agency links are not deleted here.
                .CommandText = "SP_DELETE_BANCHE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@code", ParameterDirection.Input, _banca.codice, SqlDbType.NChar, 0)
                .ExecuteNonQuery()
            End With
            ' After the delete, the captions return to their idle values, the inputs are cleared
            ' and the record code is emptied.
            _bnInserisce.Text = _DG("00120520")
            _bnAnnulla.Text = _DG("00120521")
            Clear(_txtDenominazionebanca)
            _banca.codice = ""

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

#End Region

End Class
