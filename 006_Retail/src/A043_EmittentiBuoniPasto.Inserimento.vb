' Maintains issuer records in the retail database through a tabbed Windows form: it validates the
' required fields, fills the payment-type list, opens the bank and agency search dialogs, and
' saves. The save handler validates first, opens a transaction, and picks insert or update by
' comparing the save button's caption with localized strings. The steps report failure through an
' errCode passed ByRef, and the handler then commits or rolls back. Every handler reuses the
' form-level _conn, sets its connection string and opens it, and most release it through
' CheckConnection. _codEmittente and _codAgenzia carry the generated issuer code and the agency
' code across calls.
Imports System.Data.SqlClient

Imports ElriTor.OLD_FUNCTION
Imports ElriTor.GestioneStringhe
Imports ElriTor.GestioneErrori
Imports ElriTor.AppParameters
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.Values
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneDB

Partial Public Class A043_EmittentiBuoniPasto
    Inherits System.Windows.Forms.Form

#Region "Procedure"
    ''' <summary>
    ''' Returns True and shows a message for the first required field found empty, clearing it with
    ''' Clear(..., False). It reaches only TextBox or ComboBox controls inside a GroupBox, on a
    ''' TabPage, inside a TabControl. The types are matched by exact full name, so a subclass or a
    ''' control placed outside that nesting is never checked. On an exception it shows the error and
    ''' returns False, so the caller goes on as if every field were filled.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean
        Try
            For Each ctrControl As Control In Me.Controls
                If ctrControl.GetType().ToString.Equals("System.Windows.Forms.TabControl") Then
                    For Each page As Control In ctrControl.Controls
                        If page.GetType().ToString.Equals("System.Windows.Forms.TabPage") Then
                            For Each box As Control In page.Controls
                                If box.GetType().ToString.Equals("System.Windows.Forms.GroupBox") Then
                                    For Each textbox As Control In box.Controls
                                        ' The check uses only the Text property, so a ComboBox
                                        ' counts as empty when nothing is typed or selected.
                                        ' Fields whose names are not listed below may stay blank.
                                        If (textbox.GetType().ToString.Equals("System.Windows.Forms.TextBox") Or textbox.GetType().ToString.Equals("System.Windows.Forms.ComboBox")) Then
                                            If textbox.Text = "" Then
                                                ' Fields are tested in the order of the Controls
                                                ' collections. If both _txtBanca and _txtAgenzia are
                                                ' empty, only the one met first is reported.
                                                Select Case textbox.Name
                                                    Case "_txtDenominazione"
                                                        MSG_INFO(_DG("00250501"), True)
                                                        Clear(Me._txtDenominazione, False)
                                                        Return True
                                                    Case "_cmbComune"
                                                        MSG_INFO(_DG("00250503"), True)
                                                        Clear(textbox, False)
                                                        Return True
                                                    Case "_cmbPagamenti"
                                                        MSG_INFO(_DG("00250505"), True)
                                                        Clear(textbox, False)
                                                        Return True
                                                    Case "_txtBanca"
                                                        MSG_INFO(_DG("00250507"), True)
                                                        Clear(textbox, False)
                                                        Return True
                                                    Case "_txtAgenzia"
                                                        MSG_INFO(_DG("00250509"), True)
                                                        Clear(textbox, False)
                                                        Return True
                                                End Select
                                            End If
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
        Return False
    End Function
#End Region
#Region " Design Form Control Events "

    ''' <summary>
    ''' Reloads the payment types each time the list opens, so choices reflect the database at that
    ''' moment. It reads the first column of each row returned by the stored procedure.
    ''' </summary>
    Private Sub cmbPagamenti_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbPagamenti.DropDown
        Dim dr As SqlDataReader = Nothing
        Dim cmd As SqlCommand = Nothing

        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            ' The connection string is reassigned on each call. ADO.NET accepts this only while
            ' the connection is closed, so the earlier handler must have released _conn.
            _conn.ConnectionString = GetStringConnection(Applicativo.WinRetail)
            _conn.Open()
            cmd = _conn.CreateCommand

            With cmd
                .CommandText = "SP_SELECT_TIPOLOGIEPAGAMENTI_FROM_DENOMINAZIONE"
                .CommandType = CommandType.StoredProcedure
                dr = .ExecuteReader
                Me._cmbPagamenti.Items.Clear()
                ' The blank first entry lets the user return to "no payment type".
                ' _cmbPagamenti_SelectedValueChanged treats that empty text as its own case.
                Me._cmbPagamenti.Items.Add("")
                With dr
                    Do While .Read
                        WriteOnComboBox(Me._cmbPagamenti, dr(0))
                    Loop
                    .Close()
                End With
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' Closing the connection also closes a reader a failed read left open. A connection
            ' that never opened is left as it is, since CheckConnection would open it again.
            If _conn.State = ConnectionState.Open Then CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the bank search modally, owned by this form. The search form receives Me as its caller
    ''' and ValueCallerToReturned.banche as the kind of value to return.
    ''' </summary>
    Private Sub bnBanca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnBanca.Click
        Try
            Dim frmBanca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "BANCHE", ValueCallerToReturned.banche, ModalityQuery.VENDITA_BUONO_PASTO, "", Applicativo.WinRetail)
            frmBanca.ShowDialog(Me)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the agency search limited to the bank typed in _txtBanca. With no bank text it shows a
    ''' warning and opens no dialog.
    ''' </summary>
    Private Sub bnAgenzia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAgenzia.Click
        Dim cmd As SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GetStringConnection(Applicativo.WinRetail)
            _conn.Open()
            ' The connection is opened before this test, so it is opened even when no bank is
            ' entered. The Finally block releases it in both cases.
            If Me._txtBanca.Text <> "" Then
                ' GetCodBanca needs _conn already open. It turns the bank name into the code that
                ' the search form uses to filter agencies.
                Dim frmAgenzia As Z010_RicercaGeneralizzata = New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "AGENZIE", ValueCallerToReturned.agenzie, ModalityQuery.VENDITA_BUONO_PASTO, GetCodBanca(_conn, Me._txtBanca.Text), Applicativo.WinRetail)
                frmAgenzia.ShowDialog(Me)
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
    ''' Carica la banca e l'agenzia generica associata.
    ''' </summary>
    Private Sub CaricaBancaAgenziaIniziale()
        Try
            Dim bancaGenerica As ElriTor.Values.Banca
            ' The search form is never shown here. It is built only to reach its lookup methods
            ' getfullbancabycode and getfullagenziabycode.
            Dim form As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "", Nothing, Nothing, "", Applicativo.WinRetail)

            bancaGenerica = form.getfullbancabycode("", "BANCA GENERICA")
            ' VB string comparison treats Nothing as equal to String.Empty, so a missing code also
            ' counts as "not found".
            If bancaGenerica.codice <> String.Empty Then
                Dim agenziaGenerica As ElriTor.Values.Agenzia = form.getfullagenziabycode("", bancaGenerica.codice, "AGENZIA GENERICA")
                ' Banca and Agenzia are assigned together, and only when both the generic bank and
                ' its generic agency exist. Otherwise both keep their earlier values.
                If agenziaGenerica.codice <> String.Empty Then
                    Me.Banca = bancaGenerica
                    Me.Agenzia = agenziaGenerica
                End If

            End If

            form = Nothing
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up a bank code by name through an output parameter on the caller's connection, which
    ''' must already be open. It runs no transaction of its own.
    ''' </summary>
    Private Function GetCodBanca(ByVal pConn As SqlConnection, ByVal Banca As String) As String
        Dim cmd As SqlCommand = pConn.CreateCommand
        Dim value As New SqlParameter

        Try
            With cmd
                .CommandText = "SP_SELECT_CODICE_FROM_BANCA"
                .CommandType = System.Data.CommandType.StoredProcedure
                ' @value is an NChar(16) output parameter. Its Value is filled only after
                ' ExecuteNonQuery returns.
                value = AddParameter(cmd, "@value", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                AddParameter(cmd, "@denominazione", ParameterDirection.Input, Banca, SqlDbType.VarChar, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

        ' If the procedure finds no bank, the output is DBNull and ToString gives "".
        ' bnAgenzia_Click then passes that empty code to the agency search.
        Return value.Value.ToString
    End Function

    ''' <summary>
    ''' Sets the save and cancel captions according to which fields are filled. Those captions are
    ''' read back by bnInserisce_Click to choose between insert and update.
    ''' </summary>
    Private Sub _cmbPagamenti_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbPagamenti.SelectedValueChanged
        ' The first branch fires when both a payment type and a client code are present. The
        ' second fires when a payment type is present and the client code is empty. The third
        ' fires when both the payment type and the name are empty. With no payment type but a name
        ' filled in, the captions stay as they were.
        If Not (Me._cmbPagamenti.Text.Equals("") Or Me._txtCodCliente.Text.Equals("")) Then
            Me._bnInserisce.Text = _DG("00250513")
            Me._bnAnnulla.Text = _DG("00250514")
        ElseIf ((Not Me._cmbPagamenti.Text.Equals("")) And Me._txtCodCliente.Text.Equals("")) Then
            Me._bnInserisce.Text = _DG("00250515")
            Me._bnAnnulla.Text = _DG("00250516")
        ElseIf ((Me._cmbPagamenti.Text.Equals("")) And Me._txtDenominazione.Text.Equals("")) Then
            Me._bnInserisce.Text = _DG("00250517")
            Me._bnAnnulla.Text = _DG("00250518")
        End If
    End Sub

    ''' <summary>
    ''' Returns True after a message when no client code is loaded. A VB function that ends without
    ''' Return yields False, so a filled code, or an exception, gives False.
    ''' </summary>
    Private Function CheckIsEmptyForDelete() As Boolean
        Try
            If Me._txtCodCliente.Text.Equals("") Then
                MSG_INFO(_DG("00250520") & vbCrLf & _DG("00250521"), True)
                Return True
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Function

#End Region
#Region " Form Control Events"

    ''' <summary>
    ''' Saves the issuer and its denominations inside one transaction, then clears the form back to
    ''' its starting state.
    ''' </summary>
    Private Sub bnInserisce_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Dim cmd As SqlCommand = Nothing
        Dim trans As SqlClient.SqlTransaction
        Dim errCode As Int16
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GetStringConnection(Applicativo.WinRetail)
            _conn.Open()

            ' AndAlso means CheckScontisticaIsNumeric runs only when no required field is empty.
            ' When either check fails, no transaction is opened and the Finally block just
            ' releases the connection.
            If Not CheckIsEmpty() AndAlso CheckScontisticaIsNumeric() Then
                ' ReadUncommitted lets reads made inside this transaction also see rows other
                ' sessions have not committed.
                trans = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)
                cmd = _conn.CreateCommand
                errCode = 0
                ' The mode is taken from the button caption. A caption matching neither localized
                ' string runs no step, leaves errCode at 0, and commits an empty transaction.
                Select Case Me._bnInserisce.Text
                    Case _DG("00250523")
                        InsertEmittente(cmd, trans, errCode)
                        InsertEmittentiTagli(cmd, trans, errCode)
                    Case _DG("00250524")
                        UpdateEmittente(cmd, trans, errCode)
                        UpdateEmittentiTagli(cmd, trans, errCode)
                End Select

                ' Each step sets errCode to a nonzero value on failure: -1 for an exception and -2
                ' for no rows affected. Steps do not stop the later ones, so one failure anywhere
                ' rolls back the whole save. The early Return still passes through Finally.
                Select Case errCode
                    Case Is <> 0
                        trans.Rollback()
                        MSG_ERR(ERROR_GENERAL, True)
                        Return
                End Select

                ' The form is cleared and the captions reset before Commit. If Commit throws, the
                ' Catch shows the error but the entered data is already gone.
                Clear(_txtDenominazione, True)
                _lstTagli.Items.Clear()
                _codEmittente = ""

                Me._bnInserisce.Text = _DG("00250525")
                Me._bnAnnulla.Text = _DG("00250526")

                trans.Commit()
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one issuer row through SP_INSERT_EMITTENTIBUONIPASTO on the shared cmd, then writes
    ''' the counter. The new code is stored in _codEmittente for the later denomination step. On
    ''' failure it only sets errCode; the caller decides whether to roll back.
    ''' </summary>
    Private Sub InsertEmittente(ByVal cmd As SqlClient.SqlCommand, ByVal trans As SqlClient.SqlTransaction, ByRef errCode As Int16)
        Dim sqlP As SqlParameter

        Try
            With cmd
                .CommandText = "SP_INSERT_EMITTENTIBUONIPASTO"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans

                ' Radice and Azienda are uppercased so that the 3-character keys match regardless
                ' of case.
                AddParameter(cmd, "@key", ParameterDirection.Input, Radice.ToUpper(), SqlDbType.NChar, 3)
                AddParameter(cmd, "@keyaz", ParameterDirection.Input, Azienda.ToUpper(), SqlDbType.NChar, 3)
                ' GetProgIdForCode and GetCodAgenzia run on _conn inside the same transaction and
                ' may set errCode themselves. That errCode is the caller's variable, since it is
                ' passed ByRef.
                AddParameter(cmd, "@progid", ParameterDirection.Input, GetProgIdForCode(_conn, trans, errCode), SqlDbType.NChar, 8)
                AddParameter(cmd, "@cognome", ParameterDirection.Input, _txtCognome.Text, SqlDbType.NChar, 0)
                AddParameter(cmd, "@nome", ParameterDirection.Input, Me._txtNome.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@via", ParameterDirection.Input, Me._txtVia.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@nomecomune", ParameterDirection.Input, Me._cmbComune.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@telefono", ParameterDirection.Input, Me._txtTelefono.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@tipologiapagamento", ParameterDirection.Input, Me._cmbPagamenti.Text, SqlDbType.NVarChar, 0)
                AddParameter(cmd, "@fax", ParameterDirection.Input, Me._txtFax.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@numerocellulare", ParameterDirection.Input, Me._txtCellulare.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@mail", ParameterDirection.Input, Me._txtMail.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@codfisc", ParameterDirection.Input, Me._txtCodFiscale.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@piva", ParameterDirection.Input, Me._txtIva.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@denominazione", ParameterDirection.Input, Me._txtDenominazione.Text, SqlDbType.NChar, 0)
                AddParameter(cmd, "@nomebreve", ParameterDirection.Input, Me._txtNomeBreve.Text, SqlDbType.VarChar, 0)
                _codAgenzia = GetCodAgenzia(_conn, trans, _txtAgenzia.Text, errCode)
                AddParameter(cmd, "@codagenzia", ParameterDirection.Input, _codAgenzia, SqlDbType.NChar, 0)
                AddParameter(cmd, "@contocorrente", ParameterDirection.Input, Me._txtConto.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@cin", ParameterDirection.Input, Me._txtCin.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@bban", ParameterDirection.Input, Me._txtBBan.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@iban", ParameterDirection.Input, Me._txtIBan.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@web", ParameterDirection.Input, Me._txtWeb.Text, SqlDbType.VarChar, 0)
                AddParameter(cmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 0)
                ' An empty field is sent as 0. Otherwise the text goes through SPCV and then
                ' Double.Parse, which uses the current culture. A value that fails to parse
                ' throws, which sets errCode to -1.
                If Me._txtSconto.Text.Equals("") Then
                    AddParameter(cmd, "@sconto", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                Else
                    AddParameter(cmd, "@sconto", ParameterDirection.Input, Double.Parse(SPCV(Me._txtSconto.Text)), SqlDbType.Float, 0)
                End If
                If Me._txtMaggiorazione.Text.Equals("") Then
                    AddParameter(cmd, "@maggiorazione", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                Else
                    AddParameter(cmd, "@maggiorazione", ParameterDirection.Input, Double.Parse(SPCV(Me._txtMaggiorazione.Text)), SqlDbType.Float, 0)
                End If
                If Me._txtAliqSconto.Text.Equals("") Then
                    AddParameter(cmd, "@aliqsconto", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                Else
                    AddParameter(cmd, "@aliqsconto", ParameterDirection.Input, Double.Parse(SPCV(Me._txtAliqSconto.Text)), SqlDbType.Float, 0)
                End If
                If Me._txtAliqMaggiorazione.Text.Equals("") Then
                    AddParameter(cmd, "@aliqmaggiorazione", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                Else
                    AddParameter(cmd, "@aliqmaggiorazione", ParameterDirection.Input, Double.Parse(SPCV(Me._txtAliqMaggiorazione.Text)), SqlDbType.Float, 0)
                End If

                sqlP = AddParameter(cmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                ' If the procedure reports no row count, ExecuteNonQuery returns -1, and that is
                ' also taken as a failure.
                If .ExecuteNonQuery > 0 Then
                    ' InsertContatore clears the parameters and changes CommandText on this same
                    ' cmd. It keeps the transaction and the stored-procedure command type set
                    ' above.
                    InsertContatore(cmd)
                    ' sqlP still holds the @code output value after Parameters.Clear, because the
                    ' parameter object keeps its Value when it is removed from the collection.
                    _codEmittente = sqlP.Value.ToString
                Else
                    MSG_ERR(ERRORINSERTONTABLE & " EMITTENTIBUONIPASTO", True)
                    errCode = -2
                End If
            End With
        Catch ex As Exception
            ' The trace is recorded but not shown. The user sees only the general error that
            ' bnInserisce_Click displays after rollback.
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Writes _iCount through SP_INSERT_CONTATOREEMITTENTIBUONIPASTO. It expects a cmd already
    ''' bound to the open connection and transaction, as InsertEmittente leaves it.
    ''' </summary>
    Private Sub InsertContatore(ByVal cmd As SqlCommand)
        With cmd
            .Parameters.Clear()
            .CommandText = "SP_INSERT_CONTATOREEMITTENTIBUONIPASTO"
            ' The count is passed as text with an Int type, and ADO.NET converts it when the
            ' command runs. For example, _iCount = 12 is sent as "12" and arrives as 12.
            AddParameter(cmd, "@count", ParameterDirection.Input, _iCount.ToString, SqlDbType.Int, 0)
            .ExecuteNonQuery()
        End With
    End Sub

    ''' <summary>
    ''' Like InsertContatore, but for the denomination counter through
    ''' SP_INSERT_CONTATORETAGLIBUONIPASTO. It reuses the caller's command, connection and
    ''' transaction.
    ''' </summary>
    Private Sub InsertContatoreTagli(ByVal cmd As SqlCommand)
        With cmd
            .Parameters.Clear()
            .CommandText = "SP_INSERT_CONTATORETAGLIBUONIPASTO"
            AddParameter(cmd, "@count", ParameterDirection.Input, _iCount.ToString, SqlDbType.Int, 0)
            .ExecuteNonQuery()
        End With
    End Sub

#End Region

End Class
