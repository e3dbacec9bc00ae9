' Runs the beach-booking form's controls: cancelling and closing, a numeric keypad for the day
' count, two calendars for the booking period, and combo lists of towns and agreements read from
' stored procedures. The keypad, the OK button and both calendars share _txtPerGiorni and the
' start/end dates in _structIMPEGNO. The stored end date is exclusive, one day past the last
' booked day, so the day count is end minus start. After each date change the map is refreshed
' through aggiornaMappa. Each database helper reuses the shared _conn, setting its connection
' string and opening it, then passes it to CheckConnection in Finally.
Imports ElriTor
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneDB

Partial Public Class SpiaggiaPrenotazioni
    Inherits System.Windows.Forms.Form

#Region "CAMPI"

#End Region

#Region "CONTROLLI E CALENDARI"

    ''' <summary>
    ''' Each timer tick asks _schermo to read the screen resolution again, so the form follows
    ''' resolution changes while it is open.
    ''' </summary>
    Private Sub orologio_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Orologio.Tick
        _schermo.getRisoluzioneSchermo()
    End Sub
    ''' <summary>
    ''' The Try block is empty, so closing is never blocked or delayed by work here.
    ''' </summary>
    Private Sub SpiaggiaPrenotazioni_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' CleanGC reports its status through the ByRef argument; any nonzero value becomes an
    ''' exception, which the Catch below shows through MSG_ERR.
    ''' </summary>
    Private Sub SpiaggiaPrenotazioni_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            If _mdiContainer IsNot Nothing Then
            End If
            Dim retClearGC As Short
            CleanGC(retClearGC)
            If retClearGC <> 0 Then Throw New Exception(ERROR_CLEAR_HM)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' If no text box or combo holds text, the form closes at once. Otherwise the user is asked to
    ''' confirm. A False answer keeps the form open and resets it for a new entry by re-enabling and
    ''' clearing the company-name box, reinitialising _structIMPEGNO and resetting the form mode. A
    ''' True answer closes the form.
    ''' </summary>
    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            If CheckSomeTextIsNotEmpty() Then
                If Not MSG_QUESTION(WARNINGCANCELOPERATION, True) Then
                    _txtRagioneSociale.Enabled = True
                    Clear(_txtRagioneSociale, True)
                    inizializzaStrutturaIMPEGNO()
                    Me.impostaModalitaForm(True)
                Else
                    Me.Close()
                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Looks only at top-level controls and at the direct children of GroupBox controls. It matches
    ''' types by exact full name, so classes derived from TextBox or ComboBox are not counted. It
    ''' returns True at the first non-empty one. If an exception occurs, the error is shown and the
    ''' function returns the Boolean default, False.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            For Each ctrl As Control In Me.Controls
                If ctrl.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each ctrlGroup As Control In ctrl.Controls
                        If (ctrlGroup.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or ctrlGroup.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) AndAlso ctrlGroup.Text <> "" Then
                            Return True
                        End If
                    Next
                Else
                    ' For each top-level control that is not a GroupBox, the whole top-level
                    ' collection is checked again, not only that one control.
                    For Each ctrlForm As Control In Me.Controls
                        If (ctrlForm.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or ctrlForm.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) AndAlso ctrlForm.Text <> "" Then
                            Return True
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
    ''' Checks required fields in a fixed order: first name, surname, company name, town, agreement.
    ''' Only the first empty one gets a message, chosen by its _DG key, and the function then
    ''' returns True. It returns False when all five are filled, and also when an exception is
    ''' caught and reported.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean
        Try
            If _txtNome.Text = "" Then
                MSG_INFO(_DG("06110501"), True)
                Return True
            End If
            If _txtCognome.Text = "" Then
                MSG_INFO(_DG("06110503"), True)
                Return True
            End If
            If _txtRagioneSociale.Text = "" Then
                MSG_INFO(_DG("06110505"), True)
                Return True
            End If
            If _cmbComune.Text = "" Then
                MSG_INFO(_DG("06110507"), True)
                Return True
            End If
            If _cmbConvenzione.Text = "" Then
                MSG_INFO(_DG("06110509"), True)
                Return True
            End If
            Return False
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Function

#Region "gestione pulsantiera numerica"

    ''' <summary>
    ''' Each digit key from 1 to 9 appends its digit only while the field has fewer than two
    ''' characters, so the day count stays between 1 and 99. After OK sets _clearTextBeforeWrite,
    ''' the first key press starts a new number instead of appending: with "5" shown after OK,
    ''' pressing 3 gives "3", not "53".
    ''' </summary>
    Private Sub _bn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn1.Click
        Try
            If _clearTextBeforeWrite Then
                _txtPerGiorni.Text = ""
                _clearTextBeforeWrite = False
            End If
            With _txtPerGiorni
                If Len(.Text) < 2 Then .Text &= "1"
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub _bn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn2.Click
        Try
            If _clearTextBeforeWrite Then
                _txtPerGiorni.Text = ""
                _clearTextBeforeWrite = False
            End If
            With _txtPerGiorni
                If Len(.Text) < 2 Then .Text &= "2"
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub _bn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn3.Click
        Try
            If _clearTextBeforeWrite Then
                _txtPerGiorni.Text = ""
                _clearTextBeforeWrite = False
            End If
            With _txtPerGiorni
                If Len(.Text) < 2 Then .Text &= "3"
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub _bn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn4.Click
        Try
            If _clearTextBeforeWrite Then
                _txtPerGiorni.Text = ""
                _clearTextBeforeWrite = False
            End If
            With _txtPerGiorni
                If Len(.Text) < 2 Then .Text &= "4"
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub _bn5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn5.Click
        Try
            If _clearTextBeforeWrite Then
                _txtPerGiorni.Text = ""
                _clearTextBeforeWrite = False
            End If
            With _txtPerGiorni
                If Len(.Text) < 2 Then .Text &= "5"
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub _bn6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn6.Click
        Try
            If _clearTextBeforeWrite Then
                _txtPerGiorni.Text = ""
                _clearTextBeforeWrite = False
            End If
            With _txtPerGiorni
                If Len(.Text) < 2 Then .Text &= "6"
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub _bn7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn7.Click
        Try
            If _clearTextBeforeWrite Then
                _txtPerGiorni.Text = ""
                _clearTextBeforeWrite = False
            End If
            With _txtPerGiorni
                If Len(.Text) < 2 Then .Text &= "7"
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub _bn8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn8.Click
        Try
            If _clearTextBeforeWrite Then
                _txtPerGiorni.Text = ""
                _clearTextBeforeWrite = False
            End If
            With _txtPerGiorni
                If Len(.Text) < 2 Then .Text &= "8"
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub _bn9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn9.Click
        Try
            If _clearTextBeforeWrite Then
                _txtPerGiorni.Text = ""
                _clearTextBeforeWrite = False
            End If
            With _txtPerGiorni
                If Len(.Text) < 2 Then .Text &= "9"
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Zero is appended only when exactly one digit is present, so it can never lead: "" stays ""
    ''' and "2" becomes "20". Pressed right after OK, it empties the field and adds nothing.
    ''' </summary>
    Private Sub _bn0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn0.Click
        Try
            If _clearTextBeforeWrite Then
                _txtPerGiorni.Text = ""
                _clearTextBeforeWrite = False
            End If
            With _txtPerGiorni
                If Len(.Text) = 1 Then .Text &= "0"
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the field but leaves _clearTextBeforeWrite as it is.
    ''' </summary>
    Private Sub _bnC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnC.Click
        Try
            _txtPerGiorni.Text = ""
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' If the new start is before the stored exclusive end, the end is kept and the count is
    ''' recomputed. With the end on 10 June and a start of 7 June, the count is 3. Otherwise the end
    ''' collapses onto the start, the end calendar is moved to it and the count becomes "0".
    ''' </summary>
    Private Sub _calInizioPeriodo_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles _calInizioPeriodo.DateChanged
        If _calInizioPeriodo.SelectionStart < _structIMPEGNO.FinePrenotazione Then
            _structIMPEGNO.InizioPrenotazione = _calInizioPeriodo.SelectionStart
            _txtPerGiorni.Text = DateDiff(DateInterval.Day, _structIMPEGNO.InizioPrenotazione, _structIMPEGNO.FinePrenotazione).ToString()
        Else
            _structIMPEGNO.InizioPrenotazione = _calInizioPeriodo.SelectionStart
            _structIMPEGNO.FinePrenotazione = _structIMPEGNO.InizioPrenotazione 'calcolo della fine periodo se inizio_pren > = a fine_pren
            _calFinePeriodo.SelectionStart = _structIMPEGNO.FinePrenotazione
            _txtPerGiorni.Text = DateDiff(DateInterval.Day, _structIMPEGNO.InizioPrenotazione, _structIMPEGNO.FinePrenotazione).ToString()
        End If
        aggiornaMappa()
    End Sub
    ''' <summary>
    ''' The day picked here is the last booked day, so the end is stored one day later. With a start
    ''' of 7 June and a pick of 9 June, the end is 10 June and the count is 3. A pick earlier than
    ''' the start is rejected by moving the selection back to the day before the stored end.
    ''' </summary>
    Private Sub _calFinePeriodo_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles _calFinePeriodo.DateChanged
        If _calFinePeriodo.SelectionStart >= _structIMPEGNO.InizioPrenotazione Then
            _structIMPEGNO.FinePrenotazione = _calFinePeriodo.SelectionStart.AddDays(1) 'faccio inizio più uno altrimeni regsrto uno di meno rispetto x-xx    " xx-xx
            _txtPerGiorni.Text = DateDiff(DateInterval.Day, _structIMPEGNO.InizioPrenotazione, _structIMPEGNO.FinePrenotazione).ToString()
        Else
            _calFinePeriodo.SelectionStart = _structIMPEGNO.FinePrenotazione.AddDays(-1)
        End If
        aggiornaMappa()
    End Sub

    ''' <summary>
    ''' Empty or non-numeric text becomes "1" day. The end is the start plus the typed days, and the
    ''' end calendar shows the day before it, the last booked day. With a start of 7 June and "3",
    ''' the end is 10 June and the calendar shows 9 June. Setting _clearTextBeforeWrite makes the
    ''' next keypad press begin a fresh number.
    ''' </summary>
    Private Sub _bnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnOk.Click
        If Not IsNumeric(_txtPerGiorni.Text) Then
            _txtPerGiorni.Text = "1"
        End If
        _clearTextBeforeWrite = True
        _structIMPEGNO.FinePrenotazione = _structIMPEGNO.InizioPrenotazione.AddDays(CDbl(_txtPerGiorni.Text))
        _calFinePeriodo.SelectionStart = _structIMPEGNO.FinePrenotazione.AddDays(-1)
        aggiornaMappa()
    End Sub

    ''' <summary>
    ''' Fills in a placeholder customer. The company name gets the progressive returned by
    ''' GetProgIdForCodeClienteWithoutTran, so each generated generic customer has a different
    ''' company name.
    ''' </summary>
    Private Sub creazioneClienteGenerico()
        Dim progr As String
        progr = GetProgIdForCodeClienteWithoutTran()
        _txtNome.Text = "GENERICO"
        _txtCognome.Text = "GENERICO"
        _txtRagioneSociale.Text = "CLIENTE GENERICO " & progr
        ' The town text is cleared so the town list loads unfiltered, while the agreement list is
        ' loaded with the current combo text as filter before the defaults are set.
        ' SelectedItem only takes effect for a value present in the loaded items.
        _cmbComune.Text = ""
        CaricaListaComuni(_cmbComune)
        _cmbComune.SelectedItem = "ABANO TERME"
        CaricaListaConvenzioni(_cmbConvenzione)
        _cmbConvenzione.SelectedItem = getConvenzioneDefault()
    End Sub

    Private Function getConvenzioneDefault() As String
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim parConvenzione As New SqlClient.SqlParameter
        Try
            ' _conn is created on first use and then shared by all helpers. It must be closed on
            ' entry, because an open SqlConnection rejects a new connection string.
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GetStringConnection(Values.Applicativo.RETAIL)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_DESC_CONVENZIONE_DEFAULT"
                .CommandType = CommandType.StoredProcedure
                parConvenzione = AddParameter(cmd, "@convenzione", ParameterDirection.Output, "", SqlDbType.NVarChar, 250)
            End With
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            If Not IsNothing(_conn) Then CheckConnection(_conn)
        End Try
        Return Convert.ToString(parConvenzione.Value)
    End Function

    Private Sub _cmbComune_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbComune.DropDown
        CaricaListaComuni(_cmbComune)
    End Sub
    ''' <summary>
    ''' When text was typed, the list is reloaded with that text as filter. The text is then
    ''' replaced by item 1, the first result, since item 0 is the blank entry the loader always
    ''' adds. If only the blank entry is present, no row came back and the text is cleared.
    ''' </summary>
    Private Sub _cmbComune_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbComune.LostFocus
        If _cmbComune.Text <> "" Then
            CaricaListaComuni(_cmbComune)
            If _cmbComune.Items.Count > 1 Then
                _cmbComune.Text = CStr(_cmbComune.Items.Item(1))
            Else
                _cmbComune.Text = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' The items are cleared and a blank first entry is added only after ExecuteReader succeeds, so
    ''' a failed query keeps the previous items. Each row's first column is added through
    ''' WriteOnComboBox.
    ''' </summary>
    Private Sub CaricaListaComuni(ByRef cmbLista As ComboBox)
        Dim reader As SqlClient.SqlDataReader
        Dim cmd As SqlClient.SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GetStringConnection(Values.Applicativo.RETAIL)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_COMUNE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@prefx", ParameterDirection.Input, cmbLista.Text, SqlDbType.NVarChar, 100)
                reader = .ExecuteReader()
                cmbLista.Items.Clear()
                cmbLista.Items.Add("")
                While reader.Read()
                    WriteOnComboBox(cmbLista, reader.Item(0))
                End While
                reader.Close()
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    Private Sub _cmbConvenzione_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbConvenzione.DropDown
        CaricaListaConvenzioni(_cmbConvenzione)
    End Sub
    ''' <summary>
    ''' Follows the same steps as the town loader, but reads the DENOMINAZIONE column by name and
    ''' calls SP_SELECT_CONVENZIONE.
    ''' </summary>
    Private Sub CaricaListaConvenzioni(ByRef cmbLista As ComboBox)
        Dim reader As SqlClient.SqlDataReader
        Dim cmd As SqlClient.SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GetStringConnection(Values.Applicativo.RETAIL)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_CONVENZIONE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@prefx", ParameterDirection.Input, cmbLista.Text, SqlDbType.NVarChar, 100)
                reader = .ExecuteReader()
                cmbLista.Items.Clear()
                cmbLista.Items.Add("")
                While reader.Read()
                    WriteOnComboBox(cmbLista, reader.Item("DENOMINAZIONE"))
                End While
                reader.Close()
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' In read-only mode the button does nothing. Otherwise it opens the generic search modally on
    ''' the CLIENTI list, with this form passed as caller and owner and the contact return code.
    ''' </summary>
    Private Sub _bnRicercaCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicercaCliente.Click
        Try
            If _modOperate <> Values.Modality.S903_MODE_READONLY Then
                Dim frm As New Z010_RicercaGeneralizzata(Me, Nothing, 0D, 0D, "CLIENTI", Values.ValueCallerToReturned.SpiaggiaContatti, Values.ModalityQuery.SpiaggiaPrenotazioni_Contatti, "", Values.Applicativo.RETAIL)
                frm.ShowDialog(Me)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region " Controls/WebControls "

#End Region
#Region " Web Form Designer Generated Code "

#End Region

End Class
