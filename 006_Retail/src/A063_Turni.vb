' Maintains TURNI records in the Retail database through stored procedures, with insert, update,
' delete and a search dialog. The caption of _bnInserisce serves as the mode flag. btnInsert_Click
' runs SP_INSERT_TURNI when the caption equals _DG for key 00690506, and SP_UPDATE_TURNI when it
' equals _DG for 00690508. The turni setter, the delete handler and the cancel handler all rewrite
' that caption. A record assigned through turni is kept in _turno, and its codice is the delete
' key. Inserts fetch a progid on the same open connection, hold it in _iCount, and pass it to a
' counter procedure once the row is in.
Imports System.Data.SqlClient
Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.Values
Imports ElriTor.AppParameters


Public Class A063_Turni

#Region "Fields"
    Const NOMEFORM As String = "A063_Turni"
    ''' <summary>
    ''' Prefix joined to four-digit suffixes to build every key passed to _DG in this form, e.g.
    ''' MSGPREFX &amp; "0001" gives "00690001".
    ''' </summary>
    Const MSGPREFX As String = "0069"
    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm = Nothing

    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing
    ''' <summary>
    ''' Record last assigned through turni; btnElimina_Click takes the delete key from its codice,
    ''' not from the text box.
    ''' </summary>
    Private _turno As Turno
    Private _ds As DataSet
    Private _da As SqlDataAdapter
    ''' <summary>
    ''' Created lazily on the first insert or delete and reused afterwards; its connection string is
    ''' reassigned before every Open.
    ''' </summary>
    Private _conn As SqlConnection
    ''' <summary>
    ''' Written by GetProgIdForCode and read by the SP_INSERT_CONTATORETURNI call, so that call is
    ''' only meaningful after GetProgIdForCode has run in the same insert.
    ''' </summary>
    Private _iCount As Integer
#End Region

#Region "Constructor"

    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, _
                      ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        Try


            Call InitializeComponent()
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 536
                .Height = 234
                .Font = New Drawing.Font(.Font.FontFamily, System.Convert.ToSingle(8.25D), .Font.Style)
                .Location = New System.Drawing.Point(0, 0)
                ' Without an MDI container the offsets are zeroed, so the rescaler below adds
                ' nothing to the title height or border width.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With
            ' The rescaler gets a 1024x768 reference and the same 536x234 design size set just
            ' above; these must stay in step if the form's size changes.
            _CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 536, 234)

            Call CaricaImmagini()
            Call CaricaTesti()

            If _VG_errMode = 144 Then
            End If

            _ds = New DataSet

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    'Load delle costanti immagine...
    Private Sub CaricaImmagini()

        Try
            With Me
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub


    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   " & _DG(MSGPREFX & "0001")

                ._lblCodice.Text = _DG(MSGPREFX & "0002")
                ._lblDenominazione.Text = _DG(MSGPREFX & "0003")

                ._lblinizioOraValidita.Text = _DG(MSGPREFX & "0004")
                ._lblfineOraValidita.Text = _DG(MSGPREFX & "0005")

                ._chkPredefinito.Text = _DG(MSGPREFX & "0006")


                ._bnInserisce.Text = _DG(MSGPREFX & "0007")
                ._bnElimina.Text = _DG(MSGPREFX & "0008")
                ._bnAnnulla.Text = _DG(MSGPREFX & "0009")
                ._bnRicerca.Text = _DG(MSGPREFX & "0010")

            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub


#End Region

#Region "Form_Events"

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' The unsaved-work prompt appears only while the insert button shows the 0508 caption
            ' and at least one text box or combo box holds text. Declining the prompt sets
            ' e.Cancel, which keeps the form open.
            If Me._bnInserisce.Text = _DG(MSGPREFX & "0508") And CheckSomeTextIsNotEmpty() = True Then
                If Not VisualizzazioneMessaggi.MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING, True) Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' A False result from Clean_GC is turned into an exception, so it reaches the same
            ' MSG_ERR report as any other failure here.
            If Not GestioneMemoria.Clean_GC() Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            ' When nothing has been typed, the button simply closes the form. Otherwise it asks
            ' first, and a confirmed cancel clears every input and resets both captions.
            If CheckSomeTextIsNotEmpty() = True Then
                If VisualizzazioneMessaggi.MSG_QUESTION(WARNINGCANCELOPERATION, True) Then
                    Call Clear(Me._txtDenominazione, True)
                    Me._bnInserisce.Text = _DG(MSGPREFX & "0511")
                    Me._bnAnnulla.Text = _DG(MSGPREFX & "0512")
                Else
                    ' Declining the question leaves the inputs and captions untouched.
                    Exit Sub
                End If

            Else
                Me.Close()
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub




#End Region

#Region "Procedure"

    ''' <summary>
    ''' When clean is True, ClearInput(Me) runs first; startObject is then focused either way. The
    ''' Focus call is late-bound because the parameter is typed Object.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean = True Then
            Call ClearInput(Me)
        End If

        startObject.Focus()
    End Sub

    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            Dim ctrl As Control, ctrlFromGroup As Control, ctrlFromForm As Control

            ' Group boxes are searched one level deep. Any other top-level control triggers a
            ' rescan of all top-level controls, so the result is the same: True at the first
            ' non-empty TextBox or ComboBox.
            For Each ctrl In Me.Controls

                If ctrl.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then

                    For Each ctrlFromGroup In ctrl.Controls

                        If ctrlFromGroup.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or ctrlFromGroup.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If Not ctrlFromGroup.Text = "" Then Return True
                        End If
                    Next
                    Continue For
                End If

                For Each ctrlFromForm In Me.Controls
                    If ctrlFromForm.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or ctrlFromForm.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                        If Not ctrlFromForm.Text = "" Then Return True
                    End If
                Next
            Next

            ' An exception caught below lets the function end without a Return, so it yields
            ' False, as if everything were empty.
            Return False
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Function

    Private Function GetProgIdForCode(ByVal pConn As SqlConnection) As String
        Dim cmd As SqlCommand = pConn.CreateCommand
        Dim param As New SqlParameter
        Try
            With cmd '----------------------------------------------------------------------------------------
                .CommandText = "SP_SELECT_PROGID_TURNI"
                .CommandType = CommandType.StoredProcedure
                ' @progid is an output parameter; its value is only available after
                ' ExecuteNonQuery has run.
                param = AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 4)
                .ExecuteNonQuery()
            End With '------------------------------------------------------------------------------------------

        Catch ex As Exception
            Throw
        End Try
        ' The same output value is kept as an Integer for the counter update and returned as a
        ' string for the @progid input. For example, an output of 12 sets _iCount to 12 and
        ' returns "12".
        _iCount = CInt(param.Value)
        Return param.Value.ToString
    End Function

    Private Function CheckIsEmptyForDelete() As Boolean
        Try
            ' Only the code text box is checked here, although the delete itself uses
            ' _turno.codice.
            If Me._txtCodice.Text.Equals("") Then
                VisualizzazioneMessaggi.MSG_INFO(_DG(MSGPREFX & "0501") & ChrW(13) & ChrW(10) & _DG(MSGPREFX & "0502"), True)
                Call Clear(Me._txtDenominazione, False)
                ' When the code is filled in, the function ends without a Return and yields False,
                ' which lets the delete go ahead.
                Return True
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Function

    Private Function CheckIsEmpty() As Boolean
        Try
            Dim ctrl As Control

            ' Only top-level controls are scanned; anything inside a group box is not checked.
            For Each ctrl In Me.Controls
                If ctrl.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or ctrl.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                    If ctrl.Text = "" Then
                        ' Of the empty fields, only _txtDenominazione blocks the save: it shows
                        ' the message and takes focus. Other empty fields fall through to Case
                        ' Else and are accepted.
                        Select Case ctrl.Name
                            Case "_txtDenominazione"
                                VisualizzazioneMessaggi.MSG_INFO(_DG(MSGPREFX & "0504"), True)
                                Call Clear(ctrl, False)
                                Return True
                            Case Else
                        End Select
                    End If
                End If
            Next
            Return False
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Function

#End Region

#Region "Transaction"

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Dim cmd As SqlCommand = Nothing
        Dim param As SqlParameter

        ' Nothing is saved when the mandatory denomination is empty; CheckIsEmpty has already
        ' shown the message.
        If Not CheckIsEmpty() Then
            Try '---------------------------------------------------------------------------------------------------------
                If IsNothing(Me._conn) Then
                    Me._conn = New SqlClient.SqlConnection
                End If

                Me._conn.ConnectionString = GestioneDB.getStringConnection(Applicativo.Retail)
                Me._conn.Open()

                cmd = Me._conn.CreateCommand

                With cmd '------------------------------------------------------------------------------------------------------------
                    ' Neither branch runs when the caption matches neither key, so the click then
                    ' only opens the connection and hands it to CheckConnection.
                    If Me._bnInserisce.Text = _DG(MSGPREFX & "0506") Then
                        .CommandText = "SP_INSERT_TURNI"
                        .CommandType = CommandType.StoredProcedure
                        param = AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper(), SqlDbType.NChar, 3)
                        param = AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper(), SqlDbType.NChar, 3)
                        ' GetProgIdForCode runs its own stored procedure on this open connection
                        ' while the parameters are being built, before SP_INSERT_TURNI executes,
                        ' and it sets _iCount as a side effect.
                        param = AddParameter(cmd, "@progid", ParameterDirection.Input, GetProgIdForCode(Me._conn), SqlDbType.NChar, 8)
                        param = AddParameter(cmd, "@denominazione", ParameterDirection.Input, Me._txtDenominazione.Text, SqlDbType.VarChar, 0)
                        param = AddParameter(cmd, "@orainizio", ParameterDirection.Input, Me._txtorainizio.Text, SqlDbType.VarChar, 0)
                        param = AddParameter(cmd, "@orafine", ParameterDirection.Input, Me._txtorafine.Text, SqlDbType.VarChar, 0)
                        param = AddParameter(cmd, "@utente", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                        param = AddParameter(cmd, "@codazienda", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                        param = AddParameter(cmd, "@predefinito", ParameterDirection.Input, Me._chkPredefinito.Checked, SqlDbType.Bit, 1)
                        param = AddParameter(cmd, "@dataultimoaggiornamento", ParameterDirection.Input, Date.Now, SqlDbType.SmallDateTime, 0)

                        If .ExecuteNonQuery() >= 1 Then
                            ' The same command is reused for the counter procedure. Its parameters
                            ' are cleared first so the insert parameters are not sent again;
                            ' CommandType stays StoredProcedure.
                            .Parameters.Clear()
                            .CommandText = "SP_INSERT_CONTATORETURNI"
                            param = AddParameter(cmd, "@count", ParameterDirection.Input, _iCount, SqlDbType.Int, 4)
                            .ExecuteNonQuery()
                            Call Clear(Me._txtDenominazione)
                        Else
                            VisualizzazioneMessaggi.MSG_ERR(ERRORINSERTONTABLE & " TURNI", True)
                        End If

                    ElseIf Me._bnInserisce.Text = _DG(MSGPREFX & "0508") Then
                        .CommandText = "SP_UPDATE_TURNI"
                        .CommandType = CommandType.StoredProcedure

                        ' An update identifies the row by the code text box, whereas a delete uses
                        ' _turno.codice.
                        param = AddParameter(cmd, "@code", ParameterDirection.Input, Me._txtCodice.Text, SqlDbType.NChar, 0)
                        param = AddParameter(cmd, "@denominazione", ParameterDirection.Input, Me._txtDenominazione.Text, SqlDbType.VarChar, 0)
                        param = AddParameter(cmd, "@orainizio", ParameterDirection.Input, Me._txtorainizio.Text, SqlDbType.VarChar, 0)
                        param = AddParameter(cmd, "@orafine", ParameterDirection.Input, Me._txtorafine.Text, SqlDbType.VarChar, 0)
                        param = AddParameter(cmd, "@utente", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                        param = AddParameter(cmd, "@codazienda", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                        param = AddParameter(cmd, "@predefinito", ParameterDirection.Input, Me._chkPredefinito.Checked, SqlDbType.Bit, 1)
                        param = AddParameter(cmd, "@dataultimoaggiornamento", ParameterDirection.Input, Date.Now, SqlDbType.SmallDateTime, 0)

                        ' After a successful update the form returns to the 0511/0509 captions, so
                        ' the next click no longer matches the update branch.
                        If .ExecuteNonQuery() > 0 Then
                            Call Clear(Me._txtDenominazione)
                            Me._bnInserisce.Text = _DG(MSGPREFX & "0511")
                            Me._bnAnnulla.Text = _DG(MSGPREFX & "0509")
                        Else
                            VisualizzazioneMessaggi.MSG_ERR(ERRORUPDATEONTABLE & " TURNI", True)
                        End If
                    End If
                End With
                '--------------------------------------------------------------------------------------------------------
            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            Finally
                ' Runs whether the commands succeeded or threw, so the shared connection always
                ' reaches CheckConnection after each insert or update attempt.
                CheckConnection(Me._conn)
                '--------------------------------------------------------------------------------------------------------
            End Try
        End If
    End Sub

    Private Sub btnRicercaturno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Dim ricerca As Z010_RicercaGeneralizzata
        Try
            ' Opens the generic search modally with this form as caller and owner, querying
            ' "TURNI" with ValueCallerToReturned.Turni in standard mode against the Retail
            ' database.
            ricerca = New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "TURNI", ValueCallerToReturned.Turni, ModalityQuery.Standard, "", Applicativo.Retail)
            ricerca.ShowDialog(Me)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Loads a record into the form: it stores the record in _turno for later deletes, copies its
    ''' fields into the inputs, and switches the captions to the 0513/0514 pair.
    ''' </summary>
    Public WriteOnly Property turni As Turno
        Set(ByVal value As Turno)
            Try
                Me._turno = value
                Call WriteTextValue(Me._txtCodice, value.codice)
                Call WriteTextValue(Me._txtDenominazione, value.denominazione)
                Call WriteTextValue(Me._txtorainizio, value.orainizio)
                Call WriteTextValue(Me._txtorafine, value.orafine)

                Me._chkPredefinito.Checked = value.predefinito

                Me._bnInserisce.Text = _DG(MSGPREFX & "0513") 'MODIFICA
                Me._bnAnnulla.Text = _DG(MSGPREFX & "0514") 'ANNULLA
            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            End Try
        End Set
    End Property

    'cancella la tabella corrispondente alla key
    Private Sub btnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Dim cmd As SqlCommand = Nothing

        If Not CheckIsEmptyForDelete() Then
            Try '---------------------------------------------------------------------------------------------------------
                If IsNothing(Me._conn) Then
                    Me._conn = New SqlClient.SqlConnection
                End If

                Me._conn.ConnectionString = GestioneDB.getStringConnection(Applicativo.Retail)
                Me._conn.Open()

                cmd = Me._conn.CreateCommand

                With cmd '------------------------------------------------------------------------------------------------------------
                    .CommandText = "SP_DELETE_TURNI"
                    .CommandType = CommandType.StoredProcedure

                    ' The key comes from the record last loaded through turni, so a code typed by
                    ' hand is not what gets deleted.
                    AddParameter(cmd, "@code", ParameterDirection.Input, Me._turno.codice, SqlDbType.NChar, 0)
                    .ExecuteNonQuery()

                End With '--------------------------------------------------------------------------------------------------
                ' After the delete, the inputs are cleared and both captions move to the 0515/0516
                ' pair. This happens without checking how many rows the procedure affected.
                Call Clear(Me._txtDenominazione)
                Me._bnInserisce.Text = _DG(MSGPREFX & "0515")
                Me._bnAnnulla.Text = _DG(MSGPREFX & "0516")


            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            Finally
                CheckConnection(Me._conn)
                '---------------------------------------------------------------------------------------------------------
            End Try
        End If
    End Sub

#End Region

End Class
