' Handles the registration step of a document form. Each drop-down refills its combo box from a
' stored procedure over the shared _conn field. The radio-button handler highlights the chosen
' document type and enables the matching text boxes. The Registra button opens _conn, runs
' pre-checks and validates the typed number. Then, inside one transaction, it calls
' InsertDocument, which fetches a progressive id through GetProgIdForCode, inserts the header and
' advances the counter with IncrementaContatoreDocumenti. These steps share _iCount,
' _codDocumento, _documentType and _documentoCorrente, so GetProgIdForCode must run before the
' counter is advanced, and any nonzero errCode rolls the whole transaction back.
Imports ElriTor
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.Libreria_Impostazioni

Partial Public Class A130_Documentistica
    Inherits System.Windows.Forms.Form

#Region "Properties"

#End Region

#Region "Field"

#End Region

    '''<summary>
    ''' Procedura per valorizzare il combobox tipo pagamento
    ''' </summary>
    Private Sub _cmbDenPagamento_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbDenPagamento.DropDown
        Dim _cmd As SqlClient.SqlCommand = Nothing

        Try
            Dim _dataReader As SqlClient.SqlDataReader

            'La connessione deve essere aperta da qui fino alla fine
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            ' SqlConnection accepts a new ConnectionString only while it is closed, so this
            ' handler needs _conn not to be left open by an earlier caller; a failure here goes to
            ' the Catch and the combo keeps its old items.
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            _conn.Open()

            _cmd = _conn.CreateCommand
            With _cmd
                .CommandText = "SP_SELECT_TIPOLOGIAPAGAMENTO"
                .CommandType = CommandType.StoredProcedure
                _dataReader = .ExecuteReader()

                _cmbDenPagamento.Items.Clear()
                ' The list is rebuilt each time it opens, starting with a blank entry so the field
                ' can be left unset; each row read below adds its first column as text through
                ' WriteOnComboBox.
                _cmbDenPagamento.Items.Add("")

                With _dataReader
                    Do While .Read
                        WriteOnComboBox(_cmbDenPagamento, _dataReader.Item(0))
                    Loop
                End With

                _dataReader.Close()
                _dataReader = Nothing
            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

#Region " Vettori"

    ''' <summary>
    ''' Loads the full record for a non-blank denomination; picking the blank first item clears only
    ''' the code box, and _vettoreCorrente keeps its previous value.
    ''' </summary>
    Private Sub _cmbDenVettori_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbDenVettori.SelectedValueChanged
        Try
            If Not _cmbDenVettori.Text.Equals("") Then

                Dim _err As Int16 = 0
                _vettoreCorrente = GetFullVettoreByDenominazione(_cmbDenVettori.Text, _err)
                ' Only an _err of 0 shows the record; any other value gives the general error
                ' without calling ShowAnaVettore, so the fields keep their old contents.
                Select Case _err
                    Case 0
                        'OK..Perfetto
                        ShowAnaVettore()
                    Case Else
                        VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
                End Select
            Else
                _txtCodVettore.Text = ""
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _cmbDenVettori_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbDenVettori.DropDown
        Dim _cmd As SqlClient.SqlCommand = Nothing

        Try
            Dim _dataReader As SqlClient.SqlDataReader

            'La connessione deve essere aperta da qui fino alla fine
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            _conn.Open()

            _cmd = _conn.CreateCommand
            With _cmd
                .CommandText = "SP_SELECT_VETTORE"
                .CommandType = CommandType.StoredProcedure
                _dataReader = .ExecuteReader()

                ' Same refill pattern as the payment combo: cleared, a blank first entry, then one
                ' item per returned row.
                _cmbDenVettori.Items.Clear()
                _cmbDenVettori.Items.Add("")

                With _dataReader
                    Do While .Read
                        WriteOnComboBox(_cmbDenVettori, _dataReader.Item(0))
                    Loop
                End With

                _dataReader.Close()
                _dataReader = Nothing
            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

#End Region

#Region " BANCHE "

    Private Sub _cmbBanca_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbBanca.DropDown
        Dim _cmd As SqlClient.SqlCommand = Nothing

        Try
            Dim _dataReader As SqlClient.SqlDataReader

            'La connessione deve essere aperta da qui fino alla fine
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            _conn.Open()

            _cmd = _conn.CreateCommand
            With _cmd
                .CommandText = "SP_BANCHEAPPOGGIO_FROM_CODAZIENDA"
                .CommandType = CommandType.StoredProcedure
                ' Only banks for the current company are listed, because the company code is
                ' passed as @code, a 16-character NChar.
                AddParameter(_cmd, "@code", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 16)
                _dataReader = .ExecuteReader()

                _cmbBanca.Items.Clear()
                _cmbBanca.Items.Add("")

                With _dataReader
                    Do While .Read
                        WriteOnComboBox(_cmbBanca, _dataReader.Item(0))
                    Loop
                End With

                _dataReader.Close()
                _dataReader = Nothing
            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Locks the form for registration. Only controls placed directly inside a top-level GroupBox
    ''' are visited; nested containers and controls outside any GroupBox keep their state.
    ''' </summary>
    Private Sub DisabledControls()

        Dim lblGen As Control
        Dim lblName As Control

        'Disabilitazione dei vari componenti della pagina
        For Each lblGen In Controls

            ' Types are compared by exact full name, so subclasses of GroupBox, TextBox or the
            ' other matched controls are skipped.
            If lblGen.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                For Each lblName In lblGen.Controls

                    If lblName.GetType.ToString.Equals("System.Windows.Forms.TextBox") Then

                        If lblName.Name.Equals("_txtNumeroDoc") Then
                            CType(lblName, TextBox).Enabled = False
                        ElseIf lblName.Name.Equals("_txt_destinazione") Or lblName.Name.Equals("_txt_note") Then
                            CType(lblName, TextBox).Enabled = True
                        Else
                            ' Other text boxes become read-only rather than disabled, and the
                            ' white background keeps them looking like normal fields while their
                            ' text stays selectable.
                            CType(lblName, TextBox).ReadOnly = True
                            CType(lblName, TextBox).BackColor = Color.White
                        End If

                    ElseIf lblName.GetType.ToString.Equals("System.Windows.Forms.DateTimePicker") Then
                        CType(lblName, DateTimePicker).Enabled = False
                    End If

                    ' This check runs for every child, independent of the branches above; in
                    ' insert mode the combo boxes stay enabled so they can still be filled and
                    ' chosen.
                    If Not _modalitaInserimento AndAlso lblName.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                        CType(lblName, ComboBox).Enabled = False
                    End If

                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' One handler serves all ten document-type radio buttons and fires for both the button losing
    ''' and the one gaining the check, so it resets every background first and then highlights
    ''' whichever is checked.
    ''' </summary>
    Private Sub _rb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbDDT.CheckedChanged, _rbFattura.CheckedChanged, _rbRicevuta.CheckedChanged, _rbNonRiscosso.CheckedChanged, _rbPatentino.CheckedChanged, _rbCarteValori.CheckedChanged, _rbAttestatoVendita.CheckedChanged, _rbFattImmediata.CheckedChanged, _rbFattA42.CheckedChanged, _rbRica42.CheckedChanged
        Try
            _rbDDT.BackColor = SystemColors.Control
            _rbFattura.BackColor = SystemColors.Control
            _rbRicevuta.BackColor = SystemColors.Control
            _rbNonRiscosso.BackColor = SystemColors.Control
            _rbPatentino.BackColor = SystemColors.Control
            _rbCarteValori.BackColor = SystemColors.Control
            _rbFattImmediata.BackColor = SystemColors.Control
            _rbAttestatoVendita.BackColor = SystemColors.Control
            _rbFattA42.BackColor = SystemColors.Control
            _rbRica42.BackColor = SystemColors.Control

            ' _txtNumeroDoc is enabled for Fattura, Ricevuta, FattA42 and Rica42, disabled for
            ' FattImmediata and left unchanged for the other types, which keep whatever state the
            ' previous selection or DisabledControls gave it.
            If _rbDDT.Checked Then
                _rbDDT.BackColor = Color.LightCyan
                _txt_destinazione.Enabled = True
                _txt_note.Enabled = True
            ElseIf _rbFattura.Checked Then
                _rbFattura.BackColor = Color.LightCyan
                _txt_destinazione.Enabled = True
                _txt_note.Enabled = True
                _txtNumeroDoc.Enabled = True
            ElseIf _rbRicevuta.Checked Then
                _rbRicevuta.BackColor = Color.LightCyan
                _txt_destinazione.Enabled = True
                _txt_note.Enabled = True
                _txtNumeroDoc.Enabled = True
            ElseIf _rbNonRiscosso.Checked Then
                _rbNonRiscosso.BackColor = Color.LightCyan
                _txt_destinazione.Enabled = False
                _txt_note.Enabled = False
            ElseIf _rbPatentino.Checked Then
                _rbPatentino.BackColor = Color.LightCyan
                _txt_destinazione.Enabled = False
                _txt_note.Enabled = False
            ElseIf _rbCarteValori.Checked Then
                _rbCarteValori.BackColor = Color.LightCyan
                _txt_destinazione.Enabled = False
                _txt_note.Enabled = False
            ElseIf _rbFattImmediata.Checked Then
                _rbFattImmediata.BackColor = Color.LightCyan
                _txt_destinazione.Enabled = False
                _txt_note.Enabled = False
                _txtNumeroDoc.Enabled = False
            ElseIf _rbAttestatoVendita.Checked Then
                _rbAttestatoVendita.BackColor = Color.LightCyan
                _txt_destinazione.Enabled = False
                _txt_note.Enabled = False
            ElseIf _rbFattA42.Checked Then
                _rbFattA42.BackColor = Color.LightCyan
                _txt_destinazione.Enabled = True
                _txt_note.Enabled = True
                _txtNumeroDoc.Enabled = True
            ElseIf _rbRica42.Checked Then
                _rbRica42.BackColor = Color.LightCyan
                _txt_destinazione.Enabled = True
                _txt_note.Enabled = True
                _txtNumeroDoc.Enabled = True

            End If
        Catch ex As Exception
            ' Errors here are only traced; no message reaches the user.
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try
    End Sub

    Public Sub _bnRegistra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRegistra.Click
        Dim _cmd As SqlClient.SqlCommand = Nothing

        ' Exit Sub inside the Try still runs Finally, so every early return below goes through
        ' CheckConnection and restores the default cursor.
        Try

            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            _conn.Open()

            ' EmissioneFatturaRegPossibile opens its own connection, so this check runs before and
            ' outside the transaction; it returns False after any error, which also blocks
            ' registration with the info message.
            If _documentType = Values.ValueDocumentType.FatturaRiordinoReg AndAlso Not EmissioneFatturaRegPossibile() Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00230502") + vbNewLine + _DG("00230503"), True)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            ' ReadUncommitted isolation; the transaction is handed to each database step below so
            ' the inserts commit or roll back together.
            Dim _trans As SqlClient.SqlTransaction = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)

            _cmd = _conn.CreateCommand
            ' A CommandTimeout of 0 removes the client-side time limit for every procedure run on
            ' this command.
            _cmd.CommandTimeout = 0

            Dim _errCode As Int16 = 0

            ' Controllo sugli scontrini non contabilizzati. Se vi sono scontrini da non contabilizzare non 
            ' prosegue nella chiusura del documento. Questo perché restituisce un errore in fase di invio a 
            ' Primanota
            Select Case _documentType
                ' These four types skip the totals check; every other type must get errCode 0 from
                ' FindTotalsForReports before any header is written.
                Case Values.ValueDocumentType.FatturaPendente, Values.ValueDocumentType.FatturaImmediata, Values.ValueDocumentType.Ricevuta, Values.ValueDocumentType.OrdineMerce
                Case Else
                    ' Ricerca dei totali per visualizzare sia gli importi carta che gli importi contante immediata.
                    FindTotalsForReports(_cmd, _trans, _errCode)
                    If _errCode <> 0 Then
                        VisualizzazioneMessaggi.MSG_ERR(ERROR_CONTISCONTRINO_ON_DOCUMENTISTICAFORM, True)
                        Exit Sub
                    End If
                    ' For CarteValoreImmediata, any positive ImpQuattro, ImpDieci or ImpVenti in
                    ' the totals blocks registration with a _DG message.
                    If _documentType = Values.ValueDocumentType.CarteValoreImmediata Then
                        If (_structTotali.ImpQuattro > 0) Or (_structTotali.ImpDieci > 0) Or (_structTotali.ImpVenti > 0) Then
                            VisualizzazioneMessaggi.MSG_ERR(_DG("00230505"), True)
                            Exit Sub
                        End If
                    End If
            End Select

            'Inserimento Della Testata Documenti
            If Integer.Parse(_txtNumeroDoc.Text) >= Integer.Parse(_documentoCorrente.Numero) Then
                ' The typed number must be at least the stored one, and parsing normalises it. For
                ' example, stored "120" and typed "0125" give Numero "125", while typed "119"
                ' shows the message and rolls back. Non-numeric text throws and ends in the Catch.
                _documentoCorrente.Numero = CStr(Integer.Parse(_txtNumeroDoc.Text))
            Else
                VisualizzazioneMessaggi.MSG_INFO("Numero Documento Inferiore all'Ultimo Emesso.", True)
                _trans.Rollback()
                Exit Sub
            End If

            ' InsertDocument reports failure only through _errCode; on success it also stores the
            ' generated code in _codDocumento.
            InsertDocument(_cmd, _trans, _errCode)

            'Caso da gestire: Creazione automatica DDT da Fatture Ricevute
            If _documentType = Values.ValueDocumentType.FatturaRicevuta Then
                ' Runs on the same command and transaction, so the invoice and its DDT are
                ' committed or rolled back together. It runs even if the first insert already set
                ' _errCode, in which case the Select below rolls everything back.
                GeneraDdt(_cmd, _trans, _errCode)
            End If

            Select Case _errCode
                Case 0
                    ' Commit comes before printing and closing, so an exception from StampaReport
                    ' reaches the Catch after the data is already saved.
                    _trans.Commit()
                    _isBeenMakeDocument = True
                    StampaReport()
                    _fattRic = 0
                    Me.Close()
                Case Else
                    _trans.Rollback()
                    VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
            End Select
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Cursor.Current = Cursors.Default
        Finally
            CheckConnection(_conn)
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Function EmissioneFatturaRegPossibile() As Boolean
        Dim ret As Boolean = False

        Dim _conn As New SqlClient.SqlConnection
        Dim _cmd As SqlClient.SqlCommand = Nothing

        Try

            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            _conn.Open()

            _cmd = _conn.CreateCommand

            With _cmd
                .CommandText = "SP_REGISTRATORI_CHECK_EMISSIONE_FATTURA_POSSIBILE"
                .CommandType = CommandType.StoredProcedure
            End With

            AddParameter(_cmd, "@idConto", ParameterDirection.Input, _contoAttivo, SqlDbType.BigInt, 0)
            AddParameter(_cmd, "@codOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)
            AddParameter(_cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)

            ' @result is a Bit output parameter; its value is read from the returned SqlParameter
            ' once the procedure has run.
            Dim pRtc As SqlClient.SqlParameter = AddParameter(_cmd, "@result", ParameterDirection.Output, 0, SqlDbType.Bit, 0)

            _cmd.ExecuteNonQuery()
            If Not IsDBNull(pRtc.Value) Then ret = Boolean.Parse(pRtc.Value)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Creates the DDT that goes with a received invoice. Setting _documentType to Nothing makes
    ''' InsertDocument take its DDT branch, and _documentoCorrente is replaced by a fresh record
    ''' from GetAnaDocumentoNew, so afterwards it and _codDocumento describe the DDT. The type is
    ''' restored only when no exception escapes; otherwise errCode becomes -1 and _documentType
    ''' stays Nothing.
    ''' </summary>
    Private Sub GeneraDdt(ByVal pCmd As SqlClient.SqlCommand, ByVal trans As SqlClient.SqlTransaction, ByRef errCode As Int16)
        Try
            _documentType = Values.ValueDocumentType.Nothing
            _documentoCorrente = GetAnaDocumentoNew(errCode)
            InsertDocument(pCmd, trans, errCode)
            _documentType = Values.ValueDocumentType.FatturaRicevuta
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub

    '''<summary>
    ''' Inserimento della testata doc documenti
    ''' </summary>
    ''' <metodo>InsertDocument</metodo>
    Private Sub InsertDocument(ByVal pCmd As SqlClient.SqlCommand, ByVal trans As SqlClient.SqlTransaction, ByRef errCode As Int16)
        Try
            Dim cmd As SqlClient.SqlCommand = pCmd
            With cmd
                ' Reusing the caller's command means earlier parameters must be cleared, and the
                ' command is bound to the transaction before anything runs on it.
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = OttieniProcedura(Values.ModalityDocumentistica.Insert)
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(pCmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                ' GetProgIdForCode runs here, while the parameters are built, on a separate
                ' command over _conn in the same transaction; it also stores the id in _iCount for
                ' IncrementaContatoreDocumenti.
                AddParameter(pCmd, "@progid", ParameterDirection.Input, GetProgIdForCode(_conn, trans), SqlDbType.Int, 0)
                AddParameter(pCmd, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codVettore", ParameterDirection.Input, _txtCodVettore.Text, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@iban", ParameterDirection.Input, _txtIban.Text, SqlDbType.VarChar, 50)

                AddParameter(pCmd, "@numero", ParameterDirection.Input, Integer.Parse(_documentoCorrente.Numero), SqlDbType.Int, 0)
                AddParameter(pCmd, "@data", ParameterDirection.Input, _documentoCorrente.Data, SqlDbType.DateTime, 0)
                AddParameter(pCmd, "@codOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 1)

                ' Only the DDT case, reached through GeneraDdt, sends @riferimentoscontrino and
                ' @note; other types call the insert procedure without them.
                If _documentType = Values.ValueDocumentType.Nothing Then ' Caso del DDT

                    ' A receipt number is fetched only when an account is active and Non Riscosso
                    ' is selected; otherwise an empty reference is sent.
                    If (_contoAttivo <> 0) And _rbNonRiscosso.Checked Then
                        _prossimoNumeroScontrino = NextNumeroScontrino(_contoAttivo, _VG_UTENTE_codice, AppParameters.Postazione)
                    Else
                        _prossimoNumeroScontrino = ""
                    End If

                    AddParameter(pCmd, "@riferimentoscontrino", ParameterDirection.Input, _prossimoNumeroScontrino, SqlDbType.NVarChar, 50)
                    AddParameter(pCmd, "@note", ParameterDirection.Input, _txt_note.Text, SqlDbType.VarChar, 255)
                End If

                Dim pParamOutput As SqlClient.SqlParameter = AddParameter(pCmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                ' IncrementaContatoreDocumenti clears the parameter collection before
                ' _codDocumento is read. The value is still available because pParamOutput keeps
                ' its own reference to the output parameter. A row count of zero shows a message
                ' and sets errCode to -1, as a caught exception does.
                If .ExecuteNonQuery > 0 Then
                    'Incrementa il contatore
                    IncrementaContatoreDocumenti(pCmd)

                    'Recupera il code utilissimo per tutta la transazione
                    _codDocumento = CStr(pParamOutput.Value)
                Else
                    VisualizzazioneMessaggi.MSG_ERR(ERRORINSERTONTABLE, True)
                    errCode = -1
                End If
            End With

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Reads the next progressive id inside the caller's transaction; SqlClient refuses to run a
    ''' command on a connection with a pending transaction unless Transaction is set. Errors are
    ''' traced and rethrown so InsertDocument's Catch sets errCode to -1.
    ''' </summary>
    Private Function GetProgIdForCode(ByVal pConn As SqlClient.SqlConnection, ByVal trans As SqlClient.SqlTransaction) As String
        'Ottieni Progid
        Dim _cmdGetProg As SqlClient.SqlCommand = pConn.CreateCommand
        Dim _progId As New SqlClient.SqlParameter
        Try
            With _cmdGetProg
                .Transaction = trans
                .CommandText = OttieniProcedura(Values.ModalityDocumentistica.GetProgId)
                .CommandType = CommandType.StoredProcedure
                _progId = AddParameter(_cmdGetProg, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Throw ex
        End Try
        ' The id is kept in _iCount for IncrementaContatoreDocumenti and returned as a string,
        ' which the @progid Int parameter receives.
        _iCount = CInt(_progId.Value)
        Return _progId.Value.ToString
    End Function

    ''' <summary>
    ''' Advances the document counter after a successful insert. It reuses the insert command, so
    ''' the transaction and StoredProcedure command type set in InsertDocument still apply, and only
    ''' the parameters and procedure name change. It depends on _iCount from the GetProgIdForCode
    ''' call of the same insert.
    ''' </summary>
    Private Sub IncrementaContatoreDocumenti(ByVal pCmd As SqlClient.SqlCommand)
        Try
            Dim cmd As SqlClient.SqlCommand = pCmd
            With cmd
                .Parameters.Clear()
                .CommandText = OttieniProcedura(Values.ModalityDocumentistica.ProgIdAdd)
                AddParameter(pCmd, "@count", ParameterDirection.Input, _iCount, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            ' The user sees this error. The rethrow then makes InsertDocument set errCode to -1,
            ' so the registration is rolled back and the general error follows as well.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Throw ex
        End Try
    End Sub

End Class
