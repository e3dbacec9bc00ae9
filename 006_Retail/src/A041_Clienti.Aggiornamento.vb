' Saves edits to an existing client from the A041_Clienti form and manages the client's fidelity
' cards and the categories excluded from fidelity. proceduraDiAggiornamento drives the save: one
' SQL transaction on the shared _conn updates the client row, inserts or updates each card in
' _matriceFidelity and deletes each card in _matriceFidelityToRemove. After the commit, the
' excluded-category list is rewritten from the grid on separate connections. The excluded
' categories sit in the "Lista" table of _ds_CategorieEscluse, which is loaded by
' selectCategorieEscluseForFidelity and edited in memory by the combo and grid handlers until the
' next save. The keypad handler changes card balances, either locally for unsaved cards or through
' movimentoFidelity for stored ones.
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports Retail.GestioneImpostazioni
Imports ElriTor
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneStringhe
Imports ElriTor.OLD_FUNCTION

Partial Public Class A041_Clienti
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs the full save. Every step inside the transaction reports failure through the ByRef
    ''' errLev, and any nonzero value rolls everything back and leaves the form state unchanged.
    ''' </summary>
    Private Sub proceduraDiAggiornamento()

        Dim pCommand As SqlCommand = Nothing

        ' Validation runs before any connection is opened, so a failed check leaves the database
        ' and the form untouched.
        If CheckIsEmpty() Then Exit Sub

        Try

            Dim trans As SqlTransaction
            Dim errLev As Integer = 0
            Dim errCode, indexFidelity, j, indexFidelityToRemove As Integer

            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection()
            _conn.Open()
            ' The client update, the agency lookup and all card changes share this transaction and
            ' the single command object pCommand.
            trans = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)
            pCommand = _conn.CreateCommand

            UpdateCliente(pCommand, trans, errLev)
            If errLev <> 0 Then
                trans.Rollback()
                Exit Sub
            End If

            ' Cards with an empty codice have not been stored yet, so they are inserted and then
            ' linked to the client. Cards that have a code are updated in place.
            If Not IsNothing(_matriceFidelity) Then
                For indexFidelity = 0 To UBound(_matriceFidelity)

                    If _matriceFidelity(indexFidelity).codice = "" Then

                        InsertFidelity(pCommand, trans, errLev, _matriceFidelity(indexFidelity))
                        If errLev <> 0 Then
                            trans.Rollback()
                            Exit Sub
                        End If

                        ' The link uses the card code held in _codFidelity rather than the array
                        ' element.
                        InsertFidelityClienti(pCommand, trans, errLev, _codFidelity)
                        If errLev <> 0 Then
                            trans.Rollback()
                            Exit Sub
                        End If
                    Else
                        UpdateFidelity(pCommand, trans, errLev, _matriceFidelity(indexFidelity))
                        If errLev <> 0 Then
                            trans.Rollback()
                            Exit Sub
                        End If
                    End If

                Next
            End If

            ' Removals run after the inserts and updates, inside the same transaction, so a failed
            ' delete also undoes the card inserts.
            If Not IsNothing(_matriceFidelityToRemove) Then
                For indexFidelityToRemove = 0 To UBound(_matriceFidelityToRemove)
                    DeleteFidelity(pCommand, trans, errLev, _matriceFidelityToRemove(indexFidelityToRemove))
                    If errLev <> 0 Then
                        trans.Rollback()
                        Exit Sub
                    End If
                Next
            End If


            ' Everything after this point runs outside the transaction. A failure in the category
            ' steps is only shown to the user and does not undo the committed client and card
            ' changes.
            trans.Commit()
            CheckConnection(_conn)

            ' Deleting all stored categories for the client and then inserting each grid row
            ' replaces the stored list with exactly what the grid shows. That includes rows added
            ' or removed in memory by the combo and double-click handlers.
            deleteCategorieForFidelity()

            For j = 0 To _dgv_categorieEscluse.Rows.Count - 1

                ' Cells(0) is the single "denominazione" column built by formattaGriglia.
                Categorie_escluse_Fidelity(_codCliente, _dgv_categorieEscluse.Rows(j).Cells(0).Value)

            Next

            ' The pending card arrays and code are reset only after a successful commit, so after
            ' a rollback the user can correct the data and save again.
            _matriceFidelity = Nothing
            _codFidelity = ""
            _matriceFidelityToRemove = Nothing

            _bnInserisce.Text = _DG("00150537")
            _bnAnnulla.Text = _DG("00150538")

            Clear(_txtDenominazione, True)
            clearFidelityField()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' Closes the shared connection on every path, including the early Exit Sub after a
            ' rollback.
            If Not (IsNothing(_conn)) Then
                If (_conn.State <> ConnectionState.Closed) Then
                    _conn.Close()
                End If
            End If

        End Try
    End Sub
    ''' <summary>
    ''' Inserts one excluded category for one client through the stored procedure, on its own
    ''' connection and without a transaction. It is called once per grid row after the old list has
    ''' been deleted.
    ''' </summary>
    Private Sub Categorie_escluse_Fidelity(ByVal codiceCliente As String, ByVal categoria As String)

        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = ElriTor.GestioneDB.getStringConnection
            cn.Open()
            Dim Pars(1) As SqlParameter

            Pars(0) = ElriTor.GestioneDB.GetPar__IN("@codeCliente", codiceCliente, SqlDbType.NChar, 16)
            Pars(1) = ElriTor.GestioneDB.GetPar__IN("@categoria", categoria, SqlDbType.NVarChar, 200)
            ElriTor.GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_INSERT_CATEGORIE_ESCLUSE_FOR_FIDELITY", Pars)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ElriTor.GestioneDB.DestroyConnection(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the client's excluded categories into the "Lista" table, binds the grid to it and
    ''' rebuilds the grid column.
    ''' </summary>
    Private Sub selectCategorieEscluseForFidelity()
        Dim cn As New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand = Nothing
        Try
            cn.ConnectionString = ElriTor.GestioneDB.getStringConnection
            cn.Open()
            cmd = cn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_CATEGORIE_ESCLUSE_FOR_FIDELITY"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                AddParameter(cmd, "@codeCliente", ParameterDirection.Input, _codCliente, SqlDbType.NChar, 16)
            End With

            ' Fill appends to an existing table, so old rows are cleared first to avoid duplicates
            ' when the list is reloaded for another client.
            If _ds_CategorieEscluse.Tables.Contains("Lista") Then _ds_CategorieEscluse.Tables("Lista").Rows.Clear()
            Dim dsa As New SqlClient.SqlDataAdapter(cmd)


            ' Creates the table on first use. The combo and grid handlers depend on "Lista"
            ' existing.
            If Not _ds_CategorieEscluse.Tables.Contains("Lista") Then _
            _ds_CategorieEscluse.Tables.Add(New DataTable("Lista"))

            dsa.Fill(_ds_CategorieEscluse, "Lista")

            _dgv_categorieEscluse.DataSource = _ds_CategorieEscluse.Tables("Lista")
            formattaGriglia()
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the category choices from the database every time the list opens, using the client
    ''' code, so the items always reflect the current stored data.
    ''' </summary>
    Private Sub _cmb_categorie_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_categorie.DropDown
        Dim cmd As SqlCommand = Nothing
        Dim dr As SqlClient.SqlDataReader

        Try
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = ElriTor.GestioneDB.getStringConnection
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .Parameters.Clear()
                .CommandText = "SP_SELECT_CATEGORIE_FOR_FIDELITY"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@codeCliente", ParameterDirection.Input, _codCliente, SqlDbType.NChar, 16)
                dr = .ExecuteReader

                ' Items are cleared only after the reader has opened. If the query fails, the
                ' previous items stay in the list.
                _cmb_categorie.Items.Clear()
                With dr

                    While .Read

                        WriteOnComboBox(_cmb_categorie, Trim(dr(0)))

                    End While

                    .Close()

                End With
            End With

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally

            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the double-clicked category from the in-memory table only. The database changes at
    ''' the next save, when the whole list is rewritten.
    ''' </summary>
    Private Sub _dgv_categorieEscluse_DoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _dgv_categorieEscluse.MouseDoubleClick

        Dim Riga As Integer = -1
        Dim hitInfo As DataGridView.HitTestInfo = Me._dgv_categorieEscluse.HitTest(e.X, e.Y)
        Try
            'posizionamento
            If hitInfo.Type = DataGridViewHitTestType.Cell Then Riga = _dgv_categorieEscluse.Rows(hitInfo.RowIndex).Index

            If Riga > -1 Then
                _ds_CategorieEscluse.Tables("Lista").Rows.RemoveAt(Riga)

                _dgv_categorieEscluse.DataSource = _ds_CategorieEscluse.Tables("Lista")
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Each selection appends the chosen text as a new excluded category in column 0 of "Lista". If
    ''' the table has not been created yet, the exception is caught and shown. Choosing the same
    ''' category twice adds it twice.
    ''' </summary>
    Private Sub _cmb_categorie_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_categorie.SelectedIndexChanged
        Try
            Dim r As DataRow
            r = _ds_CategorieEscluse.Tables("Lista").NewRow
            r.Item(0) = _cmb_categorie.Text
            _ds_CategorieEscluse.Tables("Lista").Rows.Add(r)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces all grid columns with one read-only text column. It must run after the DataSource
    ''' is set, and its DataPropertyName must match the column name returned by the select
    ''' procedure.
    ''' </summary>
    Private Sub formattaGriglia()
        Try
            With Me._dgv_categorieEscluse
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.DarkGray
                .RowHeadersVisible = False
            End With


            Dim _b As New DataGridViewTextBoxColumn
            With _b
                .HeaderText = "denominazione"
                .DataPropertyName = "denominazione"
                .Name = "denominazione"
                .Width = 250
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With
            Me._dgv_categorieEscluse.Columns.Add(_b)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    Private Sub deleteCategorieForFidelity()
        Dim cn As New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand = Nothing
        Try
            cn.ConnectionString = ElriTor.GestioneDB.getStringConnection
            cn.Open()
            cmd = cn.CreateCommand
            With cmd

                .CommandText = "SP_DELETE_CATEGORIE_ESCLUSE_FOR_FIDELITY"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                AddParameter(cmd, "@codeCliente", ParameterDirection.Input, _codCliente, SqlDbType.NChar, 16)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(cn)
        End Try
    End Sub
    ''' <summary>
    ''' Updates the client row from the form fields. errCode is set to -1 on an exception, -2 when
    ''' no row was updated, and -3 when a rate is over 100. The caller rolls back on any nonzero
    ''' value.
    ''' </summary>
    Private Sub UpdateCliente(ByRef pCmd As SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Integer)
        Try
            With pCmd

                .Parameters.Clear()

                .Transaction = trans
                .CommandText = "SP_UPDATE_CLIENTI"

                .CommandType = CommandType.StoredProcedure


                ' An empty short name defaults to the denominazione, and the text box itself is
                ' changed so the user sees the value that was saved.
                If _txtNomeBreve.Text = "" Then
                    _txtNomeBreve.Text = _txtDenominazione.Text
                End If

                AddParameter(pCmd, "@code", ParameterDirection.Input, _txtCodCliente.Text, SqlDbType.NChar)
                AddParameter(pCmd, "@cognome", ParameterDirection.Input, _txtCognome.Text, SqlDbType.NChar)
                AddParameter(pCmd, "@nome", ParameterDirection.Input, _txtNome.Text, SqlDbType.VarChar)

                AddParameter(pCmd, "@via", ParameterDirection.Input, _txtVia.Text, SqlDbType.VarChar)
                AddParameter(pCmd, "@nomecomune", ParameterDirection.Input, _cmbComune.Text, SqlDbType.VarChar)

                AddParameter(pCmd, "@telefono", ParameterDirection.Input, _txtTelefono.Text, SqlDbType.VarChar)


                AddParameter(pCmd, "@tipologiapagamento", ParameterDirection.Input, _cmbPagamenti.Text, SqlDbType.NVarChar)

                AddParameter(pCmd, "@fax", ParameterDirection.Input, _txtFax.Text, SqlDbType.VarChar)

                AddParameter(pCmd, "@numerocellulare", ParameterDirection.Input, _txtCellulare.Text, SqlDbType.VarChar)

                AddParameter(pCmd, "@mail", ParameterDirection.Input, _txtMail.Text, SqlDbType.VarChar)
                AddParameter(pCmd, "@codfisc", ParameterDirection.Input, _txtCodFiscale.Text, SqlDbType.VarChar)
                AddParameter(pCmd, "@piva", ParameterDirection.Input, _txtIva.Text, SqlDbType.VarChar)
                AddParameter(pCmd, "@denominazione", ParameterDirection.Input, _txtDenominazione.Text, SqlDbType.NChar)

                AddParameter(pCmd, "@nomebreve", ParameterDirection.Input, _txtNomeBreve.Text, SqlDbType.VarChar)

                ' The agency code is looked up inside the same transaction. SqlClient requires
                ' every command on a connection with an open local transaction to be enlisted in
                ' it. GetCodAgenzia uses its own command, so the parameters already added to pCmd
                ' are kept.
                _codAgenzia = GetCodAgenzia(_conn, _txtAgenzia.Text, trans)
                AddParameter(pCmd, "@codagenzia", ParameterDirection.Input, _codAgenzia, SqlDbType.NChar)

                AddParameter(pCmd, "@contocorrente", ParameterDirection.Input, _txtConto.Text, SqlDbType.VarChar)

                AddParameter(pCmd, "@cin", ParameterDirection.Input, _txtCin.Text, SqlDbType.VarChar)
                AddParameter(pCmd, "@bban", ParameterDirection.Input, _txtBBan.Text, SqlDbType.VarChar)
                AddParameter(pCmd, "@iban", ParameterDirection.Input, _txtIBan.Text, SqlDbType.VarChar)

                AddParameter(pCmd, "@web", ParameterDirection.Input, _txtWeb.Text, SqlDbType.VarChar)


                AddParameter(pCmd, "@tipologiacliente", ParameterDirection.Input, _cmbTipologiaCliente.Text, SqlDbType.VarChar)

                'la sintassi ? cambiata : anche dove ci sono errori bisogna inserire valori fittizzi altrimenti SqlParameter non si sradica
                If _txtSconto.Text.Equals("") Then
                    AddParameter(pCmd, "@sconto", ParameterDirection.Input, 0, SqlDbType.Float)
                Else
                    AddParameter(pCmd, "@sconto", ParameterDirection.Input, Double.Parse(SPCV(_txtSconto.Text)), SqlDbType.Float)
                End If

                If _txtMaggiorazione.Text.Equals("") Then
                    AddParameter(pCmd, "@maggiorazione", ParameterDirection.Input, 0, SqlDbType.Float)
                Else
                    AddParameter(pCmd, "@maggiorazione", ParameterDirection.Input, Double.Parse(SPCV(_txtMaggiorazione.Text)), SqlDbType.Float)
                End If

                'la sintassi ? cambiata : anche dove ci sono errori bisogna inserire valori fittizzi altrimenti SqlParameter non si sradica
                If _txtAliqSconto.Text.Equals("") Then
                    AddParameter(pCmd, "@aliqsconto", ParameterDirection.Input, 0, SqlDbType.Float)
                Else
                    ' Rates over 100 are rejected. For example, "150" shows the message, sends 0
                    ' and sets errCode to -3. The update still executes, but the caller then rolls
                    ' it back. Exactly 100 is accepted.
                    If CDbl(_txtAliqSconto.Text) <= 100 Then
                        AddParameter(pCmd, "@aliqsconto", ParameterDirection.Input, Double.Parse(SPCV(_txtAliqSconto.Text)), SqlDbType.Float)
                    Else
                        MSG_ERR("L'Aliquota non può superare il 100%", True)
                        AddParameter(pCmd, "@aliqsconto", ParameterDirection.Input, 0, SqlDbType.Float)
                        errCode = -3
                    End If
                End If

                'la sintassi ? cambiata : anche dove ci sono errori bisogna inserire valori fittizzi altrimenti SqlParameter non si sradica
                If _txtAliqMaggiorazione.Text.Equals("") Then
                    AddParameter(pCmd, "@aliqmaggiorazione", ParameterDirection.Input, 0, SqlDbType.Float)
                Else

                    If CDbl(_txtAliqMaggiorazione.Text) <= 100 Then
                        AddParameter(pCmd, "@aliqmaggiorazione", ParameterDirection.Input, Double.Parse(SPCV(_txtAliqMaggiorazione.Text)), SqlDbType.Float)
                    Else
                        MSG_ERR("L'Aliquota non può superare il 100%", True)
                        AddParameter(pCmd, "@aliqmaggiorazione", ParameterDirection.Input, 0, SqlDbType.Float)
                        errCode = -3
                    End If
                End If

                AddParameter(pCmd, "@inriordino", ParameterDirection.Input, _chkInRiordino.Checked, SqlDbType.Bit)
                AddParameter(pCmd, "@noninautomatico", ParameterDirection.Input, _chkNonInAutomatico.Checked, SqlDbType.Bit)
                AddParameter(pCmd, "@note", ParameterDirection.Input, _txtNoteSensibili.Text, SqlDbType.NVarChar, 4000)
                AddParameter(pCmd, "@datadinascita", ParameterDirection.Input, _dtpDataDiNascita.Value, SqlDbType.SmallDateTime)

                ' Zero affected rows means no client matched the code, and this is reported as -2.
                If (.ExecuteNonQuery = 0) Then
                    ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni.ERRORUPDATEONTABLE & " CLIENTI", True)
                    errCode = -2
                End If

            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Reads the next progressive id from the stored procedure's output parameter inside the given
    ''' transaction, stores it in _iCount and returns it as text.
    ''' </summary>
    Private Function GetProgIdForCodeCliente(ByVal pConn As System.Data.SqlClient.SqlConnection, ByVal trans As SqlTransaction) As String

        Dim pCmd As SqlClient.SqlCommand = pConn.CreateCommand
        Dim pParam As New SqlClient.SqlParameter

        Try

            With pCmd

                .Transaction = trans

                .CommandText = "SP_SELECT_PROGID_CLIENTI"

                .CommandType = CommandType.StoredProcedure
                pParam = AddParameter(pCmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int)
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
            ' The exception is rethrown after the message, so the lines that read pParam run only
            ' when the procedure succeeded.
            Throw
        End Try

        _iCount = pParam.Value

        Return pParam.Value.ToString

    End Function

    ''' <summary>
    ''' Returns the agency code (NChar 16 output) for an agency denominazione, within the caller's
    ''' transaction. Errors are shown and rethrown, so UpdateCliente's catch turns them into errCode
    ''' -1.
    ''' </summary>
    Private Function GetCodAgenzia(ByVal pConn As System.Data.SqlClient.SqlConnection, ByVal Agenzia As String, ByVal trans As SqlTransaction) As String

        Dim pCmd As SqlClient.SqlCommand = pConn.CreateCommand
        Dim pParam As New SqlClient.SqlParameter

        Try

            With pCmd

                .Transaction = trans

                .CommandText = "SP_SELECT_CODICE_FROM_AGENZIA"

                .CommandType = CommandType.StoredProcedure

                pParam = AddParameter(pCmd, "@value", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                AddParameter(pCmd, "@denominazione", ParameterDirection.Input, Agenzia, SqlDbType.VarChar)

                .ExecuteNonQuery()

            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
            Throw
        End Try

        Return pParam.Value.ToString

    End Function

    ''' <summary>
    ''' Applies the keypad amount to the selected fidelity card. esito is True when no card is
    ''' selected (-1) or the selected card has no code yet. In that case, only the amount field on
    ''' the form changes.
    ''' </summary>
    Private Sub _ctrlTastierinoFidelity_tastoOkPressed() Handles _ctrlTastierinoFidelity.tastoOkPressed

        Try
            Dim esito As Boolean
            If _indexElementOnUpdate > -1 Then
                If _matriceFidelity(_indexElementOnUpdate).codice = "" Then
                    esito = True
                Else
                    esito = False
                End If
            Else
                esito = True
            End If

            If esito = True Then

                ' sono in inserimento , i calori non ancora sono salvati
                If _modeCaricaTastierinoFidelity = True Then 'carica
                    _txtImportoCorrenteFidelity.Text = _txtRicaricaFidelity.Text
                Else 'scarica
                    ' In unload mode the typed amount is stored negated. For example, 20 becomes
                    ' "-20". The real movement for a new card is only written when it is saved.
                    _txtImportoCorrenteFidelity.Text = (-Decimal.Parse(_txtRicaricaFidelity.Text)).ToString
                End If

            Else
                ' se entro qui sto andando ad aggiornare una fidelty gia inserita a sistema

                If _modeCaricaTastierinoFidelity = True Then 'carica
                    Dim esitoCarica As Integer
                    ' For a stored card, the movement is written at once through
                    ' movimentoFidelity. A nonzero result is turned into a message, and a zero
                    ' result copies _valoreDopoRicarica into both the text box and the card entry
                    ' in _matriceFidelity.
                    esitoCarica = movimentoFidelity(_matriceFidelity(_indexElementOnUpdate).codice, Decimal.Parse(_txtRicaricaFidelity.Text), False, 2, "", False)
                    If esitoCarica <> 0 Then
                        MSG_ERR(codificaErroreMovimentoFidelity(esitoCarica))
                    Else
                        _txtImportoCorrenteFidelity.Text = _valoreDopoRicarica
                        _matriceFidelity(_indexElementOnUpdate).valoreCorrente = _valoreDopoRicarica
                        clearFidelityField()
                    End If
                Else ' scarica
                    Dim esitoScarica As Integer

                    esitoScarica = movimentoFidelity(_matriceFidelity(_indexElementOnUpdate).codice, Decimal.Parse(_txtRicaricaFidelity.Text), False, 5, "", False)
                    If esitoScarica <> 0 Then
                        MSG_ERR(codificaErroreMovimentoFidelity(esitoScarica))
                    Else
                        _txtImportoCorrenteFidelity.Text = _valoreDopoRicarica
                        _matriceFidelity(_indexElementOnUpdate).valoreCorrente = _valoreDopoRicarica
                        clearFidelityField()
                    End If
                End If

            End If
            ' The recharge amount resets to "0" after every handled press, including a refused
            ' movement. It does not reset when an exception occurs.
            _txtRicaricaFidelity.Text = "0"

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub
End Class
