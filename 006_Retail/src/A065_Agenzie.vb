' A Windows Forms editor for bank agency records: it shows the fields of one Agenzia and saves,
' updates or deletes it through stored procedures on the connection that GestioneDB returns for
' Applicativo.BO. The Agenzia setter loads a record and changes the button captions, and
' _bnInserisce_Click then compares the insert button's caption with lookup texts to choose insert
' or update, so the captions act as the form's mode. An insert first fetches a progressive id
' through GetProgIdForCode, which leaves it in _iCount for the counter procedure run after a
' one-row insert. All database handlers reuse the single SqlConnection in _conn, and the event
' handlers trap exceptions, trace them through GestioneErrori and show the message.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports ElriTor
Imports ElriTor.Values
Imports ElriTor.AppParameters

Public Class A065_Agenzie
#Region " Property / Attributi / Costanti"
    ''' <summary>
    ''' Loads an agency into the form: it keeps the object for a later delete, copies each field
    ''' into its text box, enables delete and sets new captions on the insert and cancel buttons.
    ''' </summary>
    Public WriteOnly Property Agenzia() As Agenzia
        Set(ByVal value As Agenzia)
            Try
                _agenzia = value

                WriteTextValue(_txtCodice, value.codice)
                WriteTextValue(_txtDenomAgenzia, value.denominazione)
                WriteTextValue(_txtCabAgenzia, value.cab)
                WriteTextValue(_txtCittaAgenzia, value.citta)
                WriteTextValue(_txtCapAgenzia, value.cap)
                WriteTextValue(_txtFrazioneAgenzia, value.frazione)
                WriteTextValue(_txtProvinciaAgenzia, value.provincia)
                WriteTextValue(_txtViaAgenzia, value.via)
                ' This caption is what _bnInserisce_Click compares against the texts of "00020513"
                ' and "00020515" to pick insert or update, so it decides what the next save does.
                _bnInserisce.Text = _DG("00020507")
                _bnElimina.Enabled = True
                _bnAnnulla.Text = _DG("00020508")
            Catch ex As Exception
                ' The setter never rethrows, so if one WriteTextValue call fails, the fields
                ' written before it stay filled and the captions keep their previous values.
                Dim err As String
                err = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                VisualizzazioneMessaggi.MSG_ERR(err, True)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Created in the constructor and disposed in Me_FormClosed, so it lives exactly as long as the
    ''' open form.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing '17.04.2007
    Private Const NOMEFORM As String = "A065_Agenzie"
    Private Const MSGPREFX As String = "0002"
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' The MDI offsets are added to the title height and border width handed to the rescale helper,
    ''' and they are zeroed when there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing
    Private BOTTONEDISABILITATO As String = _DG("00020501")
    ''' <summary>
    ''' This is the record last set through the Agenzia property, and delete sends its codice rather
    ''' than the text in _txtCodice.
    ''' </summary>
    Private _agenzia As Agenzia
    ''' <summary>
    ''' This one connection is reused by every click handler and opened fresh each time, because its
    ''' connection string can only be reassigned while it is closed.
    ''' </summary>
    Private _conn As SqlConnection
    ''' <summary>
    ''' GetProgIdForCode writes this value during an insert, and the counter procedure reads it once
    ''' that insert affects one row.
    ''' </summary>
    Private _iCount As Integer
#End Region
#Region " Init / Disposed"
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()
            '**********************************************************************
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            With Me
                ' These are the design size; the same 489×289 is passed again as the base size of
                ' the rescale helper.
                .Width = 489
                .Height = 289
                .Font = New System.Drawing.Font(.Font.FontFamily(), CType(8.25D, Single), .Font.Style)
                ' Inside an MDI container the child opens at the top-left corner; as a standalone
                ' form it opens at a fixed screen position.
                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New System.Drawing.Point(0, 0) 'xchè già c'è un figlio MDI
                Else
                    .Location = New System.Drawing.Point(267, 224) 'X scripta
                End If
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI 'impostazione madre della form figlia
                Else
                    'azzera valori se no riemergono...no non si vede...
                    ._offsetMDIX = 0
                    ' The offsets are zeroed before the rescale helper is built, so without an MDI
                    ' parent the helper gets only the plain title and border sizes.
                    ._offsetMDIY = 0
                End If
            End With
            '***************GESTIONE RIDIMENSIONAMENTO***************************** '17.04.2007
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                                _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 489, 289)
            '*********************************************************************
            Call CaricaImmagini()
            '****************************************************************
            Call CaricaTesti()

            '**************************MODE***********************************
            If _VG_errMode = 144 Then
            End If
            '****************************************************************
        Catch ex As Exception
            Dim err As String
            err = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(err, True)
        End Try
    End Sub
    Private Sub CaricaImmagini()
        Try
            With Me
                'FORM
            End With
        Catch ex As Exception
            Dim err As String
            err = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(err, True)
        End Try
    End Sub
    Private Sub CaricaTesti()
        Try
            With Me
                ' The title is prefixed with three spaces before the looked-up text.
                .Text = "   " & _DG("00020001")
                ._lblCodice.Text = _DG("00020002") 'Codice:
                ._lblDenomAgenzia.Text = _DG("00020003") 'Denominazione:
                ._lblFrazioneAgenzia.Text = _DG("00020004") 'Frazione:
                ._lblViaAgenzia.Text = _DG("00020005") 'Via:
                ._lblCittaAgenzia.Text = _DG("00020006") 'Città:
                ._lblCapAgenzia.Text = _DG("00020007") 'Cap:
                ._lblProvinciaAgenzia.Text = _DG("00020008") 'Provincia:
                ._lblCabAgenzia.Text = _DG("00020009") 'Cab:
                ._bnInserisce.Text = _DG("00020010")
                ._bnElimina.Text = _DG("00020011")
                ._bnRicerca.Text = _DG("00020012")
                ._bnAnnulla.Text = _DG("00020013") 'Annulla
            End With
        Catch ex As Exception
            Dim err As String
            err = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(err, True)
        End Try
    End Sub
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
        Catch ex As Exception
            Dim err As String
            err = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(err, True)
        End Try
    End Sub
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            '*********************GESTIONE RIDIMENSIONAMENTO***********************
            _CLSrescaleForm.Dispose()
            ' The helper is set to Nothing after disposal so the memory clean that follows can
            ' reclaim it.
            _CLSrescaleForm = Nothing
            '************************************************************************
            If GestioneMemoria.Clean_GC() = False Then Throw New Exception(ERROR_CLEAR_HM)
        Catch ex As Exception
            ' If Clean_GC reports failure, the exception is caught just below and only shown; the
            ' form still closes.
            Dim err As String
            err = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(err, True)
        End Try
    End Sub

#End Region 'Close Dispose
#Region " METODI "
#End Region
#Region " EVENTI "
    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            ' If any field holds text, the user is asked to confirm. A yes clears every input,
            ' returns focus to the denomination box and resets both captions, while a no leaves
            ' everything unchanged.
            If CheckSomeTextIsNotEmpty() Then
                If VisualizzazioneMessaggi.MSG_QUESTION(WARNINGCANCELOPERATION, True) Then
                    Me.Clear(_txtDenomAgenzia)
                    _bnInserisce.Text = _DG("00020511") 'Inserisci
                    _bnAnnulla.Text = _DG("00020512") 'Annulla
                End If
            Else
                ' When every text box and combo box is empty, the cancel button simply closes the
                ' form.
                Me.Close()
            End If
        Catch ex As Exception
            Dim err As String
            err = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(err, True)
        End Try
    End Sub
    ''' <summary>
    ''' ClearInput(Me) empties the inputs only when clean is True. The focus call is bound at run
    ''' time, so startObject must be something with a Focus method.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean Then ClearInput(Me)
        startObject.Focus()
    End Sub
    ''' <summary>
    ''' Returns True as soon as one TextBox or ComboBox has text. It looks at the form's direct
    ''' children and at the children of a direct GroupBox, one level deep.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            For Each ctr As Control In Me.Controls
                ' ToString gives the exact runtime type name, so a control derived from GroupBox,
                ' TextBox or ComboBox does not match.
                If ctr.GetType().ToString().Equals("System.Windows.Forms.GroupBox") Then
                    For Each ctl As Control In ctr.Controls
                        If (ctl.GetType().ToString().Equals("System.Windows.Forms.TextBox") _
                              Or ctl.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) _
                        AndAlso Not ctl.Text = "" Then
                            Return True
                        End If
                    Next
                    Continue For
                End If
                ' Any top-level control that is not a GroupBox starts a scan of the form's direct
                ' TextBox and ComboBox children.
                For Each ctl As Control In Me.Controls
                    If (ctl.GetType().ToString().Equals("System.Windows.Forms.TextBox") _
                          Or ctl.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) _
                    AndAlso Not ctl.Text = "" Then
                        Return True
                    End If
                Next
            Next
            Return False
        Catch ex As Exception
            ' A trapped exception ends the function without a Return, so it yields False and
            ' _bnAnnulla_Click then closes the form.
            Dim err As String
            err = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(err, True)
        End Try
    End Function
    Private Function GetProgIdForCode(ByVal pConn As SqlConnection) As String
        Dim cmd As SqlCommand = pConn.CreateCommand()
        Dim dataParamProgId As New SqlParameter()
        Try
            With cmd
                .CommandText = "SP_SELECT_PROGID_AGENZIEBANCARIE"
                .CommandType = CommandType.StoredProcedure
                dataParamProgId = AddParameter(cmd, "@progid", ParameterDirection.Output, 0, System.Data.SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            ' The exception is rethrown with its stack intact, so the caller's handler reports it
            ' and the insert never executes.
            Throw
        End Try
        ' This conversion sits outside the Try, so a DBNull output throws straight to the caller.
        _iCount = CType(dataParamProgId.Value, System.Int32)
        Return dataParamProgId.Value.ToString
    End Function
    ''' <summary>
    ''' Blocks a delete when no code is shown: it shows the message, moves focus to the denomination
    ''' box without clearing it and returns True.
    ''' </summary>
    Private Function CheckIsEmptyForDelete() As Boolean
        Try
            If _txtCodice.Text.Equals("") Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00020502") & ControlChars.CrLf & _DG("00020503"), True)
                Me.Clear(_txtDenomAgenzia, False)
                Return True
            End If
        Catch ex As Exception
            ' After a trapped exception, and whenever the code box has text, the function returns
            ' False, so the delete goes ahead.
            Dim err As String
            err = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(err, True)
        End Try
    End Function
    ''' <summary>
    ''' Only the denomination box is mandatory, and only direct children of the form are examined;
    ''' other empty boxes pass the check.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean
        Try
            For Each ctr As Control In Me.Controls
                If (ctr.GetType().ToString().Equals("System.Windows.Forms.TextBox") _
                      Or ctr.GetType().ToString().Equals("System.Windows.Forms.ComboBox")) _
                AndAlso (ctr.Text.Equals("")) Then
                    Select Case ctr.Name
                        Case "_txtDenomAgenzia"
                            VisualizzazioneMessaggi.MSG_INFO(_DG("00020505"), True) 'La denominazione non può essere vuota...
                            ' The empty denomination box gets the focus, and clean is False so the
                            ' other inputs keep what the user typed.
                            Me.Clear(ctr, False)
                            Return True
                    End Select
                End If
            Next
            Return False
        Catch ex As Exception
            Dim err As String
            err = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(err, True)
        End Try
    End Function
    Private Sub _bnElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Dim cmd As SqlCommand = Nothing
        ' The check runs before the Try, because it traps its own errors.
        If CheckIsEmptyForDelete() Then Exit Sub
        Try
            ' The connection object is created once and reused by later clicks.
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection(Applicativo.BO)

            _conn.Open()
            cmd = _conn.CreateCommand()
            With cmd
                .CommandText = "SP_DELETE_AGENZIEBANCARIE"
                .CommandType = CommandType.StoredProcedure
                ' The key comes from the loaded _agenzia, not from _txtCodice, so a record must
                ' have been set through the Agenzia property.
                AddParameter(cmd, "@code", ParameterDirection.Input, _agenzia.codice, System.Data.SqlDbType.NChar, 0)
                .ExecuteNonQuery()
            End With
            ' After a delete the captions change and all inputs are cleared, ready for a new
            ' entry.
            _bnInserisce.Text = _DG("00020509")
            _bnAnnulla.Text = _DG("00020510")
            Me.Clear(_txtDenomAgenzia)
        Catch ex As Exception
            Dim err As String
            err = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(err, True)
        Finally
            ' This runs on success and on failure, so the connection is handed back to
            ' CheckConnection before _conn is reused.
            CheckConnection(_conn)
        End Try
    End Sub
    Private Sub _bnRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Try
            ' The search dialog gets this form as its caller and is shown modally, so the editor
            ' waits until it closes.
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "AGENZIE", ValueCallerToReturned.agenzie, _
                                                         ModalityQuery.Tutti, "", Applicativo.BO)
            ricerca.ShowDialog(Me)
        Catch ex As Exception
            Dim err As String
            err = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(err, True)
        End Try
    End Sub
#Region " AGENZIE "
    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Dim cmd As SqlCommand = Nothing
        ' A missing denomination stops the click before any connection is opened.
        If CheckIsEmpty() Then Exit Sub
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection(Applicativo.BO)
            _conn.Open()
            cmd = _conn.CreateCommand()
            With cmd
                ' The caption chooses the operation. If it matches neither text, the connection is
                ' opened and closed and nothing is sent.
                If _bnInserisce.Text = _DG("00020513") Then 'Inserisci
                    .CommandText = "SP_INSERT_AGENZIEBANCARIE"
                    .CommandType = CommandType.StoredProcedure
                    ' Radice and Azienda are upper-cased and sent as 3-character NChar keys.
                    AddParameter(cmd, "@key", ParameterDirection.Input, Radice.ToUpper, System.Data.SqlDbType.NChar, 3)
                    AddParameter(cmd, "@keyaz", ParameterDirection.Input, Azienda.ToUpper, System.Data.SqlDbType.NChar, 3)
                    ' GetProgIdForCode runs its own command on the same open connection while this
                    ' parameter list is being built, which is before the insert executes.
                    AddParameter(cmd, "@progid", ParameterDirection.Input, GetProgIdForCode(_conn), System.Data.SqlDbType.NChar, 8)
                    AddParameter(cmd, "@denominazione", ParameterDirection.Input, _txtDenomAgenzia.Text, System.Data.SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@cab", ParameterDirection.Input, _txtCabAgenzia.Text, System.Data.SqlDbType.NChar, 0)
                    AddParameter(cmd, "@cap", ParameterDirection.Input, _txtCapAgenzia.Text, System.Data.SqlDbType.NChar, 0)
                    AddParameter(cmd, "@citta", ParameterDirection.Input, _txtCittaAgenzia.Text, System.Data.SqlDbType.NVarChar, 0)
                    AddParameter(cmd, "@frazione", ParameterDirection.Input, _txtFrazioneAgenzia.Text, System.Data.SqlDbType.NVarChar, 0)
                    AddParameter(cmd, "@provincia", ParameterDirection.Input, _txtProvinciaAgenzia.Text, System.Data.SqlDbType.NChar, 0)
                    AddParameter(cmd, "@via", ParameterDirection.Input, _txtViaAgenzia.Text, System.Data.SqlDbType.NChar, 0)
                    ' A new agency always starts as not deleted.
                    AddParameter(cmd, "@eliminato", ParameterDirection.Input, 0, System.Data.SqlDbType.Bit, 0)
                    ' The counter is advanced only when exactly one row was inserted; any other
                    ' count shows the insert error and leaves the fields as they are.
                    If .ExecuteNonQuery = 1 Then
                        ' The command is reused, so the insert's parameters must be removed;
                        ' otherwise they would be sent to the counter procedure too. CommandType
                        ' stays StoredProcedure.
                        .Parameters.Clear()
                        .CommandText = "SP_INSERT_CONTATOREAGENZIEBANCARIE"
                        AddParameter(cmd, "@count", ParameterDirection.Input, _iCount, System.Data.SqlDbType.Int, 0)
                        .ExecuteNonQuery()
                        ' After an insert the form is cleared but the captions stay unchanged, so
                        ' the next click inserts again.
                        Me.Clear(_txtDenomAgenzia)
                    Else
                        VisualizzazioneMessaggi.MSG_ERR(ERRORINSERTONTABLE & " AGENZIE", True)
                    End If
                ElseIf _bnInserisce.Text = _DG("00020515") Then 'Modifica
                    .CommandText = "SP_UPDATE_AGENZIEBANCARIE"
                    .CommandType = CommandType.StoredProcedure
                    ' An update is keyed on the code shown in the text box. Stored procedure
                    ' parameters are matched by name, so their order here can differ from the
                    ' insert's.
                    AddParameter(cmd, "@code", ParameterDirection.Input, _txtCodice.Text, System.Data.SqlDbType.NChar, 0)
                    AddParameter(cmd, "@denominazione", ParameterDirection.Input, _txtDenomAgenzia.Text, System.Data.SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@via", ParameterDirection.Input, _txtViaAgenzia.Text, System.Data.SqlDbType.NVarChar, 0)
                    AddParameter(cmd, "@citta", ParameterDirection.Input, _txtCittaAgenzia.Text, System.Data.SqlDbType.NVarChar, 0)
                    AddParameter(cmd, "@frazione", ParameterDirection.Input, _txtFrazioneAgenzia.Text, System.Data.SqlDbType.NVarChar, 0)
                    AddParameter(cmd, "@provincia", ParameterDirection.Input, _txtProvinciaAgenzia.Text, System.Data.SqlDbType.NChar, 0)
                    AddParameter(cmd, "@cap", ParameterDirection.Input, _txtCapAgenzia.Text, System.Data.SqlDbType.NChar, 0)
                    AddParameter(cmd, "@cab", ParameterDirection.Input, _txtCabAgenzia.Text, System.Data.SqlDbType.NChar, 0)
                    ' Only a one-row update clears the form and resets the captions; any other
                    ' count keeps the data on screen and shows the update error.
                    If .ExecuteNonQuery = 1 Then
                        Me.Clear(_txtDenomAgenzia)
                        _bnInserisce.Text = _DG("00020516") 'Inserisci
                        _bnAnnulla.Text = _DG("00020517") 'Annulla
                    Else
                        VisualizzazioneMessaggi.MSG_ERR(ERRORUPDATEONTABLE & " AGENZIE", True)
                    End If
                End If
            End With
        Catch ex As Exception
            Dim err As String
            err = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(err, True)
        Finally
            ' This runs on every path, so the connection is passed to CheckConnection even when
            ' the insert or update fails.
            CheckConnection(_conn)
        End Try
    End Sub
#End Region 'Agenzie
#End Region
End Class
