' Handles the booking form's customer lookup and the saving of a new booking. Typing in the
' company-name box fills a dropdown list from a stored procedure, and choosing an entry loads the
' full customer record into the form and into _structIMPEGNO. Saving runs one transaction that
' inserts the booking, then the customer if it has no code yet, then one link row per umbrella,
' cabin, site and accessory. Each insert reports failure through a ByRef error code, and the
' caller rolls back at the first non-zero value.
Imports ElriTor
Imports System.Data.SqlClient

Partial Public Class SpiaggiaPrenotazioni
    Inherits System.Windows.Forms.Form

#Region " Member Variables "

#End Region

#Region " Public Property "

    ''' <summary>
    ''' Only a value whose Codice is set is taken. It is stored whole in _structIMPEGNO.Cliente, so
    ''' fields not shown on the form (phones, notes, document) are kept too. A set Codice is what
    ''' makes proceduraDiInserimento reuse this customer instead of inserting a new one.
    ''' </summary>
    Public WriteOnly Property ClienteSpiaggia() As CostantiSpiaggia.Cliente_Spiaggia
        Set(ByVal Value As CostantiSpiaggia.Cliente_Spiaggia)
            Try
                ' Any other value leaves both the controls and _structIMPEGNO untouched.
                If Not IsNothing(Value.Codice) Then
                    _structIMPEGNO.Cliente = Value
                    WriteTextValue(_txtNome, Value.Nome)
                    WriteTextValue(_txtCognome, Value.Cognome)
                    WriteTextValue(_txtRagioneSociale, Value.Ragsoc)
                    WriteTextValue(_txtCodiceFiscale, Value.Codfisc)
                    WriteTextValue(_txtPartitaIVA, Value.Piva)
                    WriteTextValue(_txtVia, Value.Via)
                    WriteTextValue(_txtNumero, Value.Numero)
                    WriteOnComboBoxValue(_cmbComune, Value.Comune)
                    WriteOnComboBoxValue(_cmbConvenzione, Value.Convenzione)
                End If

            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property

#End Region

#Region " Eventi Cliente Spiaggia "

    ''' <summary>
    ''' Each key release in the company-name box refreshes the matching-customer list, or moves into
    ''' it on Down arrow.
    ''' </summary>
    Private Sub _txtRagioneSociale_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtRagioneSociale.KeyUp
        Try
            Call LoadListBox(_lstClienti, _txtRagioneSociale, "CLIENTI", e)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' The list stays open when focus has moved into it, as happens after the Down arrow in
    ''' LoadListBox; otherwise leaving the box hides it.
    ''' </summary>
    Private Sub _txtRagioneSociale_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtRagioneSociale.LostFocus
        Try
            If Not _lstClienti.ContainsFocus Then
                _lstClienti.Visible = False
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Fills list l with names matching the text of c, caching the rows in table NOMETABELLA of
    ''' _ds. With empty text the list is hidden. Down arrow on a visible, non-empty list moves focus
    ''' to it and selects the first item without querying.
    ''' </summary>
    Private Sub LoadListBox(ByVal l As ListBox, ByVal c As Control, ByVal NOMETABELLA As String, ByVal e As KeyEventArgs)
        Try
            Dim dRow As DataRow
            Dim sqlComm As SqlCommand = Nothing

            ' Both tests reject only the empty string; a single space passes and is handled below.
            If c.Text.Length > 0 And Not c.Text.Equals("") Then
                If e.KeyCode = Keys.Down And l.Visible And l.Items.Count > 0 Then
                    l.Focus()
                    l.SelectedIndex = 0
                    Exit Sub
                Else
                    Try
                        If IsNothing(_conn) Then
                            _conn = New SqlConnection
                        End If
                        ' The shared connection object is reused, so it must be closed when this
                        ' method is entered; CheckConnection in the Finally is given it after
                        ' every attempt.
                        _conn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
                        _conn.Open()

                        sqlComm = _conn.CreateCommand
                        With sqlComm
                            .CommandType = CommandType.StoredProcedure

                            ' The procedure name is set only for the customer list; no other list
                            ' name is handled here.
                            If l.Name.Equals("_lstClienti") Then
                                .CommandText = "SP_SELECT_CLIENTI"
                            End If

                            ' A text of exactly one space sends an empty prefix, while any other
                            ' text is sent as typed. For example "Ro" sends @prefx = "Ro".
                            If c.Text = " " Then
                                AddParameter(sqlComm, "@prefx", ParameterDirection.Input, "", SqlDbType.NVarChar, 0)
                            Else
                                AddParameter(sqlComm, "@prefx", ParameterDirection.Input, c.Text, SqlDbType.NVarChar, 0)
                            End If
                        End With

                        _da = New SqlDataAdapter(sqlComm)

                        ' The table is emptied before Fill so the new results replace the previous
                        ' search instead of being appended to them.
                        If _ds.Tables.Contains(NOMETABELLA) Then
                            _ds.Tables(NOMETABELLA).Clear()
                        Else
                            _ds.Tables.Add(New DataTable(NOMETABELLA))
                        End If

                        _da.Fill(_ds, NOMETABELLA)

                        ' With no match the list is hidden; otherwise it is rebuilt from the
                        ' DENOMINAZIONE column and shown.
                        If _ds.Tables(NOMETABELLA).Rows.Count > 0 Then
                            l.Items.Clear()

                            For Each dRow In _ds.Tables(NOMETABELLA).Rows
                                If l.Name.Equals("_lstClienti") Then
                                    l.Items.Add(dRow("DENOMINAZIONE"))
                                    _lstClienti.Visible = False
                                End If
                            Next

                            l.Visible = True
                        Else
                            l.Visible = False
                        End If
                    Catch ex As Exception
                        MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
                    Finally
                        CheckConnection(_conn)
                    End Try
                End If
            Else
                l.Visible = False
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the period tab, then loads the chosen customer through the ClienteSpiaggia setter.
    ''' With no selection, SelectedIndex is -1, so the indexer throws and the catch reports it.
    ''' </summary>
    Private Sub _lstClienti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstClienti.Click
        Try
            Call Clear(_tabPeriodo, True)
            ClienteSpiaggia = GetFullClienteSpiaggiaByDenominazione(_lstClienti.Items(_lstClienti.SelectedIndex).ToString)
            _lstClienti.Visible = False
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Enter in the list does the same as a click, so the keyboard path (Down arrow, then Enter)
    ''' can pick a customer.
    ''' </summary>
    Private Sub _lstClienti_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _lstClienti.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                Call Clear(_tabPeriodo, True)
                ClienteSpiaggia = GetFullClienteSpiaggiaByDenominazione(_lstClienti.Items(_lstClienti.SelectedIndex).ToString)
                _lstClienti.Visible = False
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _lstClienti_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstClienti.LostFocus
        Try
            _lstClienti.Visible = False
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the full customer row for a name using its own local connection, not the form's _conn.
    ''' If several rows match, the last one read wins. If none match, the new, empty structure is
    ''' returned.
    ''' </summary>
    Private Function GetFullClienteSpiaggiaByDenominazione(ByVal denominazione As String) As CostantiSpiaggia.Cliente_Spiaggia
        Dim _conn As SqlConnection = Nothing
        Dim cmd As SqlCommand
        Dim sdr As SqlDataReader
        Dim ClienteSpiaggia As New CostantiSpiaggia.Cliente_Spiaggia

        ' The local _conn is always Nothing here, so a new connection is created on every call.
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            _conn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            _conn.Open()

            cmd = _conn.CreateCommand
            cmd.CommandText = "SP_SELECT_FULL_CLIENTE_FROM_DENOMINAZIONE"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add(New SqlParameter("@denominazione", denominazione))

            sdr = cmd.ExecuteReader

            ' Each column is assigned without a DBNull check, so the procedure must return values
            ' for every field.
            Do While sdr.Read
                ClienteSpiaggia.Codice = sdr("CODCLIENTE")
                ClienteSpiaggia.Nome = sdr("NOME")
                ClienteSpiaggia.Cognome = sdr("COGNOME")
                ClienteSpiaggia.Ragsoc = sdr("RAGSOC")
                ClienteSpiaggia.Codfisc = sdr("CODFISC")
                ClienteSpiaggia.Piva = sdr("PIVA")
                ClienteSpiaggia.Via = sdr("VIA")
                ClienteSpiaggia.Numero = sdr("NUMERO")
                ClienteSpiaggia.Comune = sdr("COMUNE")
                ClienteSpiaggia.Telefono = sdr("TELEFONO")
                ClienteSpiaggia.Convenzione = sdr("CONVENZIONE")
                ClienteSpiaggia.Note = sdr("NOTE")
                ClienteSpiaggia.Cellulare = sdr("CELLULARE")
                ClienteSpiaggia.Cellulare2 = sdr("CELLULARE2")
                ClienteSpiaggia.Documento = sdr("DOCUMENTO")
            Loop

            ' Only SqlException is caught here; any other exception goes to the calling event
            ' handler's catch, after the Finally has run.
            sdr.Close()

        Catch ex As SqlException
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try

        Return ClienteSpiaggia
    End Function

#End Region

#Region " Eventi Impegno "

    ''' <summary>
    ''' The button caption decides the mode: it is compared with the text _DG gives for that key, to
    ''' choose between inserting and updating.
    ''' </summary>
    Private Sub _bnInserisce_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Try
            If _bnInserisce.Text = _DG("06110511") Then
                Call proceduraDiInserimento()
            Else
                Call proceduraDiAggiornamento()
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when CheckIsEmpty reports nothing missing. The order matters: the booking code and
    ''' customer code set by the first two inserts are the keys used by every link insert after
    ''' them.
    ''' </summary>
    Private Sub proceduraDiInserimento()
        Dim errCode As Integer
        Dim sqlCmd As SqlCommand = Nothing
        Dim sqlTrans As SqlTransaction
        Dim nuovoCliente As Boolean = False

        If CheckIsEmpty() = False Then
            Try
                errCode = 0

                If IsNothing(_conn) Then
                    _conn = New SqlConnection
                End If

                _conn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
                _conn.Open()

                ' All inserts share this transaction and sqlCmd; each Insert* routine clears the
                ' command's parameters and binds it to the transaction again.
                sqlTrans = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)
                sqlCmd = _conn.CreateCommand

                'INSERISCO IMPEGNO
                InsertImpegno(sqlCmd, sqlTrans, errCode)

                If errCode <> 0 Then
                    sqlTrans.Rollback()
                    Exit Sub
                End If

                'INSERISCO CLIENTI
                If IsNothing(_structIMPEGNO.Cliente.Codice) Then
                    nuovoCliente = True
                    InsertCliente(sqlCmd, sqlTrans, errCode)

                    If errCode <> 0 Then
                        ' The customer's code is cleared again, since its row is undone by the
                        ' rollback.
                        _structIMPEGNO.Cliente.Codice = Nothing
                        sqlTrans.Rollback()
                        Exit Sub
                    End If
                End If

                'INSERISCO OMBRELLONI
                If Not IsNothing(_structIMPEGNO.Ombrelloni) Then
                    ' UBound gives the last index, so an array of three codes runs i = 0, 1, 2.
                    For i As Integer = 0 To UBound(_structIMPEGNO.Ombrelloni)
                        InsertOmbrelloniClienti(sqlCmd, sqlTrans, errCode, _structIMPEGNO.Ombrelloni(i))

                        If errCode <> 0 Then
                            sqlTrans.Rollback()
                            Exit Sub
                        End If
                    Next
                End If

                'INSERISCO CABINE
                If Not IsNothing(_structIMPEGNO.Cabine) Then
                    For i As Integer = 0 To UBound(_structIMPEGNO.Cabine)
                        InsertCabineClienti(sqlCmd, sqlTrans, errCode, _structIMPEGNO.Cabine(i))

                        If errCode <> 0 Then
                            sqlTrans.Rollback()
                            Exit Sub
                        End If
                    Next
                End If

                'INSERISCO SITI
                If Not IsNothing(_structIMPEGNO.Siti) Then
                    For i As Integer = 0 To UBound(_structIMPEGNO.Siti)
                        InsertSitiClienti(sqlCmd, sqlTrans, errCode, _structIMPEGNO.Siti(i))

                        If errCode <> 0 Then
                            sqlTrans.Rollback()
                            Exit Sub
                        End If
                    Next
                End If

                'INSERISCO ACCESSORI
                If Not IsNothing(_structIMPEGNO.Accessori) Then
                    For i As Integer = 0 To UBound(_structIMPEGNO.Accessori)
                        ' Accessories with zero quantity are skipped, so only items actually taken
                        ' get a row.
                        If _structIMPEGNO.Accessori(i).Quantita > 0 Then
                            InsertAccessoriClienti(sqlCmd, sqlTrans, errCode, _structIMPEGNO.Accessori(i))

                            If errCode <> 0 Then
                                sqlTrans.Rollback()
                                Exit Sub
                            End If
                        End If
                    Next
                End If

                sqlTrans.Commit()
                ' Clearing the flag after the commit keeps the Finally from wiping the code of a
                ' customer that is now saved.
                nuovoCliente = False

                ' After a successful save, the list is cleared, the booking structure is reset,
                ' and the form mode is set before the form closes.
                Call CheckConnection(_conn)
                Clear(_lstClienti, True)
                inizializzaStrutturaIMPEGNO()
                impostaModalitaForm(True)
                Me.Close()

            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Finally
                ' The connection is closed on every exit path, including the early rollbacks.
                If Not IsNothing(_conn) AndAlso _conn.State <> ConnectionState.Closed Then
                    _conn.Close()
                End If
                ' When a later step failed after a new customer was inserted, the rollback removed
                ' that row too. Its code is cleared so a retry inserts the customer again.
                If nuovoCliente Then
                    _structIMPEGNO.Cliente.Codice = Nothing
                End If
            End Try

        End If
    End Sub

    Private Sub InsertImpegno(ByRef pCmd As SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Integer)
        Try
            Dim param As SqlParameter
            With pCmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_INSERT_IMPEGNI"
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(pCmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                ' The progressive id is fetched on the same connection and transaction, so it sees
                ' the uncommitted state of this save.
                AddParameter(pCmd, "@progid", ParameterDirection.Input, GetProgIdForCodeImpegno(_conn, trans), SqlDbType.NChar, 8)
                AddParameter(pCmd, "@descrizione", ParameterDirection.Input, "PRENOTAZIONE", SqlDbType.NVarChar, 250)
                AddParameter(pCmd, "@datainizio", ParameterDirection.Input, _structIMPEGNO.InizioPrenotazione, SqlDbType.DateTime, 0)
                AddParameter(pCmd, "@datafine", ParameterDirection.Input, _structIMPEGNO.FinePrenotazione, SqlDbType.DateTime, 0)
                AddParameter(pCmd, "@note", ParameterDirection.Input, "", SqlDbType.NVarChar, 250)
                param = AddParameter(pCmd, "@codice", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                ' On success the counter is saved with a second call. CommandType is still
                ' StoredProcedure, and only the parameters are replaced.
                If .ExecuteNonQuery > 0 Then
                    .Parameters.Clear()
                    .CommandText = "SP_INSERT_CONTATORE_IMPEGNI"
                    AddParameter(pCmd, "@count", ParameterDirection.Input, _countImpegno.ToString, SqlDbType.Int, 0)
                    .ExecuteNonQuery()
                Else
                    MSG_ERR(ERRORINSERTONTABLE, True)
                    errCode = -2
                End If

                ' The param object keeps its output value after the collection is cleared, so the
                ' code is read once both calls have run.
                _structIMPEGNO.Codice = param.Value

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a new customer from the form fields and writes the generated code into
    ''' _structIMPEGNO.Cliente.Codice. It uses the same -2 and -1 error convention as InsertImpegno.
    ''' </summary>
    Private Sub InsertCliente(ByRef pCmd As SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Integer)
        Try
            Dim param As SqlParameter

            With pCmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_INSERT_CLIENTI"
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(pCmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                AddParameter(pCmd, "@progid", ParameterDirection.Input, GetProgIdForCodeCliente(_conn, trans), SqlDbType.NChar, 8)
                AddParameter(pCmd, "@nome", ParameterDirection.Input, _txtNome.Text, SqlDbType.NVarChar, 100)
                AddParameter(pCmd, "@cognome", ParameterDirection.Input, _txtCognome.Text, SqlDbType.NVarChar, 100)
                AddParameter(pCmd, "@ragsoc", ParameterDirection.Input, _txtRagioneSociale.Text, SqlDbType.NVarChar, 200)
                AddParameter(pCmd, "@codfisc", ParameterDirection.Input, _txtCodiceFiscale.Text, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@piva", ParameterDirection.Input, _txtPartitaIVA.Text, SqlDbType.NChar, 11)
                AddParameter(pCmd, "@via", ParameterDirection.Input, _txtVia.Text, SqlDbType.NVarChar, 100)
                AddParameter(pCmd, "@numero", ParameterDirection.Input, _txtNumero.Text, SqlDbType.NVarChar, 10)
                AddParameter(pCmd, "@desccomune", ParameterDirection.Input, _cmbComune.Text, SqlDbType.VarChar, 50)
                ' Phone, notes, mobiles and document are not entered on this form, so they are
                ' saved as empty strings.
                AddParameter(pCmd, "@telefono", ParameterDirection.Input, "", SqlDbType.NVarChar, 25)
                AddParameter(pCmd, "@descconvenzione", ParameterDirection.Input, _cmbConvenzione.Text, SqlDbType.NVarChar, 250)
                AddParameter(pCmd, "@note", ParameterDirection.Input, "", SqlDbType.NVarChar, 250)
                AddParameter(pCmd, "@cellulare", ParameterDirection.Input, "", SqlDbType.NVarChar, 20)
                AddParameter(pCmd, "@cellulare2", ParameterDirection.Input, "", SqlDbType.NVarChar, 20)
                AddParameter(pCmd, "@documento", ParameterDirection.Input, "", SqlDbType.NVarChar, 20)
                param = AddParameter(pCmd, "@codice", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                If .ExecuteNonQuery > 0 Then
                    .Parameters.Clear()
                    .CommandText = "SP_INSERT_CONTATORE_CLIENTI"
                    ' The customer counter is stored the same way as the booking counter, with
                    ' _countCliente passed as text for an Int parameter.
                    AddParameter(pCmd, "@count", ParameterDirection.Input, _countCliente.ToString, SqlDbType.Int, 0)
                    .ExecuteNonQuery()
                Else
                    MSG_ERR(ERRORINSERTONTABLE + " CLIENTI", True)
                    errCode = -2
                End If

                _structIMPEGNO.Cliente.Codice = param.Value
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Links one umbrella code to the current customer and booking. It relies on both codes already
    ''' being set in _structIMPEGNO by the earlier steps or by the customer setter.
    ''' </summary>
    Private Sub InsertOmbrelloniClienti(ByRef pCmd As SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Integer, ByVal codice As String)
        Try

            With pCmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_INSERT_OMBRELLONI_CLIENTI"
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@codecliente", ParameterDirection.Input, _structIMPEGNO.Cliente.Codice, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codeombrellone", ParameterDirection.Input, codice, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codeimpegno", ParameterDirection.Input, _structIMPEGNO.Codice, SqlDbType.NChar, 16)

                ' Zero affected rows counts as failure (-2); an exception gives -1, and in both
                ' cases the caller rolls back.
                If .ExecuteNonQuery = 0 Then
                    MSG_ERR(ERRORINSERTONTABLE + " OMBRELLONI_CLIENTI", True)
                    errCode = -2
                End If

            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            errCode = -1
        End Try
    End Sub

#End Region

#Region " Name Fields "

#Region " Impegno Fields "

#End Region

#Region " Cliente Spiaggia Fields "

#End Region

#End Region


End Class
