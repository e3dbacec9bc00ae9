' Saves a customer entered on the form. The insert button either runs the full insert procedure or
' an update procedure, chosen by its caption. The insert procedure opens the form's shared
' connection and starts one transaction. It inserts the customer, which returns the new code into
' _codCliente. It then walks the pending card array: cards without a code are inserted and linked
' to the customer through _codFidelity, and cards with a code are updated. Cards queued for
' removal are then deleted, and the transaction is committed. Every helper reuses one SqlCommand
' and reports failure only through its ByRef errCode: -1 for a caught exception, -2 when no row
' was written, -3 for a rate over 100. Excluded categories are written after the commit, and the
' form is then reset and closed.
Imports System.Data.SqlClient
Imports ElriTor.OLD_FUNCTION
Imports ElriTor

Partial Public Class A041_Clienti
    Inherits System.Windows.Forms.Form

#Region "EventHandler"

    ''' <summary>
    ''' The caption decides the path: if it equals the text _DG returns for that key, a new customer
    ''' is inserted, otherwise the existing one is updated. The category grid and combo are emptied
    ''' and disabled in both cases. This reset also runs when validation made the chosen procedure
    ''' return early.
    ''' </summary>
    Private Sub bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Try
            If (_bnInserisce.Text = _DG("00150601")) Then
                proceduraDiInserimento()
            Else
                proceduraDiAggiornamento()
            End If
            _dgv_categorieEscluse.DataSource = Nothing
            _dgv_categorieEscluse.Enabled = False
            _cmb_categorie.Text = ""
            _cmb_categorie.Enabled = False
        Catch ex As Exception
            ' Both procedures catch their own errors, so this mainly reports exceptions thrown
            ' while resetting the grid and combo.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region

#Region "Funzioni"
    ''' <summary>
    ''' Sequence matters: the customer must be inserted first, because linking cards and writing
    ''' categories both use the _codCliente it produces.
    ''' </summary>
    Private Sub proceduraDiInserimento()
        Dim pCmd As SqlClient.SqlCommand = Nothing
        ' Both checks run before any connection is opened, so an incomplete or non-numeric form
        ' never reaches the database.
        If CheckIsEmpty() Then Exit Sub
        If CheckIsNotNumeric() Then Exit Sub
        Try
            Dim errCode As Integer = 0
            ' _conn is a form field that is created once and then reused. Its connection string is
            ' reassigned before every open.
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = getStringConnection()
            _conn.Open()
            ' Every write from InsertCliente through the card deletions shares this transaction,
            ' so a failure at any step also undoes the customer row.
            Dim ts As SqlTransaction = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)
            ' This single command is passed ByRef to every helper. Each helper clears its
            ' parameters and rebinds the transaction, so it can be reused one call after another.
            pCmd = _conn.CreateCommand
            InsertCliente(pCmd, ts, errCode)
            ' The helpers swallow their own exceptions, so errCode is the only failure signal. A
            ' nonzero value rolls back and leaves without closing the form.
            If errCode <> 0 Then
                ts.Rollback()
                Exit Sub
            End If
            ' A card with an empty codice has not been saved yet. It is inserted and then linked
            ' at once to the new customer. A card with a code is updated in place. Example: with
            ' two cards, the first with codice "" and the second with a code, the first is
            ' inserted and linked and the second is updated.
            If Not IsNothing(_matriceFidelity) Then
                For i = 0 To UBound(_matriceFidelity)
                    If _matriceFidelity(i).codice = "" Then
                        InsertFidelity(pCmd, ts, errCode, _matriceFidelity(i))
                        If errCode <> 0 Then
                            ts.Rollback()
                            Exit Sub
                        Else
                            ' _codFidelity was just set by InsertFidelity for this card.
                            ' InsertFidelityClienti also relies on _codCliente from InsertCliente,
                            ' so this order must be kept.
                            InsertFidelityClienti(pCmd, ts, errCode, _codFidelity)
                            If errCode <> 0 Then
                                ts.Rollback()
                                Exit Sub
                            End If
                        End If
                    Else
                        UpdateFidelity(pCmd, ts, errCode, _matriceFidelity(i))
                        If errCode <> 0 Then
                            ts.Rollback()
                            Exit Sub
                        End If
                    End If
                Next
            End If

            ' Removals run after inserts and updates, one code per call, and stop at the first
            ' nonzero errCode.
            If Not IsNothing(_matriceFidelityToRemove) Then
                For i = 0 To UBound(_matriceFidelityToRemove)
                    DeleteFidelity(pCmd, ts, errCode, _matriceFidelityToRemove(i))
                    If errCode <> 0 Then
                        ts.Rollback()
                        Exit Sub
                    End If
                Next
            End If
            ' Reached only when every step left errCode at 0.
            ts.Commit()

            ' This block runs after the commit and outside the transaction, so a failure here does
            ' not undo the saved customer or cards.
            Try
                OLD_FUNCTION.CheckConnection(_conn)

                ' deleteCategorieForFidelity runs before the loop, which then adds one entry per
                ' grid row.
                deleteCategorieForFidelity()

                For i = 0 To _dgv_categorieEscluse.Rows.Count - 1
                    ' Only the first cell of each row is passed, together with the code of the
                    ' customer just inserted. An empty grid writes nothing.
                    Categorie_escluse_Fidelity(_codCliente, _dgv_categorieEscluse.Rows.Item(i).Cells(0).Value)
                Next
            Finally
                ' The card lists are cleared once the transaction is committed, so the same cards
                ' are not applied a second time.
                _matriceFidelity = Nothing
                _codFidelity = ""
                _matriceFidelityToRemove = Nothing
                ' This is in a Finally block, so the form is reset and closed even when the
                ' category step throws. That exception then goes on to the outer handler and is
                ' reported.
                Clear(_txtDenominazione, True)
                clearFidelityField()
                Me.Close()
            End Try
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' Exit Sub inside the Try still runs this Finally, so the connection is also closed
            ' after every rollback path.
            If Not IsNothing(_conn) Then
                If _conn.State <> ConnectionState.Closed Then
                    _conn.Close()
                End If
            End If
        End Try
    End Sub

    Private Sub InsertCliente(ByRef pCmd As SqlClient.SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Integer)
        Dim pParam As SqlClient.SqlParameter
        Try
            With pCmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_INSERT_CLIENTI"
                .CommandType = CommandType.StoredProcedure

                ' An empty short name takes the denomination. The value is written back to the
                ' textbox, so the form shows what was saved.
                If _txtNomeBreve.Text = "" Then _txtNomeBreve.Text = _txtDenominazione.Text

                'CLIENTE*****************************************************************

                AddParameter(pCmd, "@key", System.Data.ParameterDirection.Input, AppParameters.Radice.ToUpper, System.Data.SqlDbType.NChar, 3)
                AddParameter(pCmd, "@keyaz", System.Data.ParameterDirection.Input, AppParameters.Azienda.ToUpper, System.Data.SqlDbType.NChar, 3)

                ' The progressive id is fetched on the same connection and transaction as the
                ' insert that uses it.
                AddParameter(pCmd, "@progid", System.Data.ParameterDirection.Input, GetProgIdForCodeCliente(_conn, trans), System.Data.SqlDbType.NChar, 8)
                AddParameter(pCmd, "@cognome", System.Data.ParameterDirection.Input, _txtCognome.Text, System.Data.SqlDbType.NChar, 0)
                AddParameter(pCmd, "@nome", System.Data.ParameterDirection.Input, _txtNome.Text, System.Data.SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@via", System.Data.ParameterDirection.Input, _txtVia.Text, System.Data.SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@nomecomune", System.Data.ParameterDirection.Input, _cmbComune.Text, System.Data.SqlDbType.VarChar, 0)

                AddParameter(pCmd, "@telefono", System.Data.ParameterDirection.Input, _txtTelefono.Text, System.Data.SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@tipologiapagamento", System.Data.ParameterDirection.Input, _cmbPagamenti.Text, System.Data.SqlDbType.NVarChar, 0)
                AddParameter(pCmd, "@fax", System.Data.ParameterDirection.Input, _txtFax.Text, System.Data.SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@numerocellulare", System.Data.ParameterDirection.Input, _txtCellulare.Text, System.Data.SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@mail", System.Data.ParameterDirection.Input, _txtMail.Text, System.Data.SqlDbType.VarChar, 0)

                AddParameter(pCmd, "@codfisc", System.Data.ParameterDirection.Input, _txtCodFiscale.Text, System.Data.SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@piva", System.Data.ParameterDirection.Input, _txtIva.Text, System.Data.SqlDbType.VarChar, 0)

                AddParameter(pCmd, "@denominazione", System.Data.ParameterDirection.Input, _txtDenominazione.Text, System.Data.SqlDbType.NChar, 0)
                AddParameter(pCmd, "@nomebreve", System.Data.ParameterDirection.Input, _txtNomeBreve.Text, System.Data.SqlDbType.VarChar, 0)

                ' _codAgenzia is a form field. It is looked up from the agency text inside the
                ' transaction and keeps its value after this call.
                _codAgenzia = GetCodAgenzia(_conn, _txtAgenzia.Text, trans)
                AddParameter(pCmd, "@codagenzia", System.Data.ParameterDirection.Input, _codAgenzia, System.Data.SqlDbType.NChar, 0)

                AddParameter(pCmd, "@contocorrente", System.Data.ParameterDirection.Input, _txtConto.Text, System.Data.SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@cin", System.Data.ParameterDirection.Input, _txtCin.Text, System.Data.SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@bban", System.Data.ParameterDirection.Input, _txtBBan.Text, System.Data.SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@iban", System.Data.ParameterDirection.Input, _txtIBan.Text, System.Data.SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@web", System.Data.ParameterDirection.Input, _txtWeb.Text, System.Data.SqlDbType.VarChar, 0)

                AddParameter(pCmd, "@tipologiacliente", System.Data.ParameterDirection.Input, _cmbTipologiaCliente.Text, System.Data.SqlDbType.VarChar, 0)


                ' An empty field sends 0 instead of being parsed. A non-empty value passes through
                ' SPCV and then Double.Parse. If the text is still not a number, Double.Parse
                ' throws, which is caught below as errCode -1.
                If _txtSconto.Text.Equals("") Then
                    AddParameter(pCmd, "@sconto", System.Data.ParameterDirection.Input, 0, System.Data.SqlDbType.Float, 0)
                Else
                    AddParameter(pCmd, "@sconto", System.Data.ParameterDirection.Input, Double.Parse(SPCV(_txtSconto.Text)), System.Data.SqlDbType.Float, 0)
                End If

                If _txtMaggiorazione.Text.Equals("") Then
                    AddParameter(pCmd, "@maggiorazione", System.Data.ParameterDirection.Input, 0, System.Data.SqlDbType.Float, 0)
                Else
                    AddParameter(pCmd, "@maggiorazione", System.Data.ParameterDirection.Input, Double.Parse(SPCV(_txtMaggiorazione.Text)), System.Data.SqlDbType.Float, 0)
                End If

                ' A rate above 100 shows a message, sends 0 and sets errCode -3. The procedure
                ' still executes, and the caller then rolls back because the code is nonzero.
                ' Example: "120" gives the message, parameter 0, errCode -3 and a rollback.
                If _txtAliqSconto.Text.Equals("") Then
                    AddParameter(pCmd, "@aliqsconto", System.Data.ParameterDirection.Input, 0, System.Data.SqlDbType.Float, 0)
                ElseIf _txtAliqSconto.Text <= 100 Then
                    AddParameter(pCmd, "@aliqsconto", System.Data.ParameterDirection.Input, Double.Parse(SPCV(_txtAliqSconto.Text)), System.Data.SqlDbType.Float, 0)
                Else
                    MSG_ERR("L'Aliquota non può superare il 100%", True)
                    AddParameter(pCmd, "@aliqsconto", System.Data.ParameterDirection.Input, 0, System.Data.SqlDbType.Float, 0)
                    errCode = -3
                End If

                ' Same empty, at-most-100 and above-100 handling as the discount rate, also ending
                ' with errCode -3.
                If _txtAliqMaggiorazione.Text.Equals("") Then
                    AddParameter(pCmd, "@aliqmaggiorazione", System.Data.ParameterDirection.Input, 0, System.Data.SqlDbType.Float, 0)
                ElseIf _txtAliqMaggiorazione.Text <= 100 Then
                    AddParameter(pCmd, "@aliqmaggiorazione", System.Data.ParameterDirection.Input, Double.Parse(SPCV(_txtAliqMaggiorazione.Text)), System.Data.SqlDbType.Float, 0)
                Else
                    MSG_ERR("L'Aliquota non può superare il 100%", True)
                    AddParameter(pCmd, "@aliqmaggiorazione", System.Data.ParameterDirection.Input, 0, System.Data.SqlDbType.Float, 0)
                    errCode = -3
                End If


                AddParameter(pCmd, "@inriordino", System.Data.ParameterDirection.Input, _chkInRiordino.Checked, System.Data.SqlDbType.Bit, 0)
                AddParameter(pCmd, "@noninautomatico", System.Data.ParameterDirection.Input, _chkNonInAutomatico.Checked, System.Data.SqlDbType.Bit, 0)
                AddParameter(pCmd, "@eliminato", System.Data.ParameterDirection.Input, False, System.Data.SqlDbType.Bit, 0)
                AddParameter(pCmd, "@note", System.Data.ParameterDirection.Input, _txtNoteSensibili.Text, System.Data.SqlDbType.NVarChar, 4000)
                ' The date of birth is always taken from the picker, so a value is sent even when
                ' none was deliberately chosen.
                AddParameter(pCmd, "@datadinascita", System.Data.ParameterDirection.Input, _dtpDataDiNascita.Value, System.Data.SqlDbType.SmallDateTime, 0)

                '*******************************************************************************************************************


                pParam = AddParameter(pCmd, "@code", System.Data.ParameterDirection.Output, "", System.Data.SqlDbType.NChar, 16)

                ' A positive row count means the customer was written, and only then is the
                ' counter procedure run. Only the parameters are cleared, so the command type and
                ' transaction carry over. A count of 0 sets errCode -2 and skips the counter.
                If .ExecuteNonQuery > 0 Then
                    .Parameters.Clear()
                    .CommandText = "SP_INSERT_CONTATORECLIENTI"
                    AddParameter(pCmd, "@count", System.Data.ParameterDirection.Input, _iCount.ToString, System.Data.SqlDbType.Int, 0)
                    ' The counter call's row count is not checked.
                    .ExecuteNonQuery()
                Else
                    MSG_ERR(ERRORINSERTONTABLE & " CLIENTI", True)
                    errCode = -2
                End If

            End With
            ' This value is what InsertFidelityClienti and the category loop use. If an exception
            ' occurs earlier, this line is skipped and _codCliente keeps its previous value.
            _codCliente = pParam.Value

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            ' Every exception is shown and turned into -1, so the caller only ever sees the code.
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Sends every field of one card to SP_INSERT_FIDELITY and stores the generated code in
    ''' _codFidelity. Only an exception sets errCode, because the row count is not checked here.
    ''' </summary>
    Private Sub InsertFidelity(ByRef pCmd As SqlClient.SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Integer, fidelity As ElriTor.Values.Fidelity)
        Dim pParam As SqlClient.SqlParameter
        Try
            With pCmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_INSERT_FIDELITY"

                .CommandType = CommandType.StoredProcedure
                AddParameter(pCmd, "@key", System.Data.ParameterDirection.Input, AppParameters.Radice.ToUpper, System.Data.SqlDbType.NChar, 3)
                AddParameter(pCmd, "@keyaz", System.Data.ParameterDirection.Input, AppParameters.Azienda.ToUpper, System.Data.SqlDbType.NChar, 3)

                AddParameter(pCmd, "@euro", System.Data.ParameterDirection.Input, fidelity.euro, System.Data.SqlDbType.Float, 0)
                AddParameter(pCmd, "@punti", System.Data.ParameterDirection.Input, fidelity.punti, System.Data.SqlDbType.Float, 0)
                ' valoreCorrente is sent as a decimal with precision 18 and scale 9, allowing 9
                ' integer and 9 fractional digits. euro and punti, by contrast, go as Float.
                .Parameters.Add(GetParDecimal__IN("@valoreCorrente", fidelity.valoreCorrente, 18, 9))
                AddParameter(pCmd, "@fidoMassimo", System.Data.ParameterDirection.Input, fidelity.fidoMassimo, System.Data.SqlDbType.Float, 0)
                AddParameter(pCmd, "@validitaPeriodica", System.Data.ParameterDirection.Input, fidelity.validitaPeriodica, System.Data.SqlDbType.Bit, 0)
                AddParameter(pCmd, "@inizioValidita", System.Data.ParameterDirection.Input, fidelity.inizioValidita, System.Data.SqlDbType.SmallDateTime, 0)
                AddParameter(pCmd, "@fineValidita", System.Data.ParameterDirection.Input, fidelity.fineValidita, System.Data.SqlDbType.SmallDateTime, 0)
                AddParameter(pCmd, "@idTipologia", System.Data.ParameterDirection.Input, fidelity.idTipologia, System.Data.SqlDbType.TinyInt, 0)
                AddParameter(pCmd, "@idUnita", System.Data.ParameterDirection.Input, fidelity.idUnita, System.Data.SqlDbType.TinyInt, 0)
                AddParameter(pCmd, "@immagine", System.Data.ParameterDirection.Input, fidelity.immagine, System.Data.SqlDbType.NVarChar, 255)
                AddParameter(pCmd, "@bonus", System.Data.ParameterDirection.Input, fidelity.bonus, System.Data.SqlDbType.Float, 0)
                AddParameter(pCmd, "@sogliaBonus", System.Data.ParameterDirection.Input, fidelity.sogliaBonus, System.Data.SqlDbType.Float, 0)
                AddParameter(pCmd, "@ripetitivo", System.Data.ParameterDirection.Input, fidelity.ripetitivo, System.Data.SqlDbType.Bit, 0)
                AddParameter(pCmd, "@stampaTagliando", System.Data.ParameterDirection.Input, fidelity.stampaTagliando, System.Data.SqlDbType.Bit, 0)
                AddParameter(pCmd, "@barcode", System.Data.ParameterDirection.Input, fidelity.barcode, System.Data.SqlDbType.NVarChar, 50)
                AddParameter(pCmd, "@barcode2D", System.Data.ParameterDirection.Input, fidelity.barcode2D, System.Data.SqlDbType.NVarChar, 50)
                AddParameter(pCmd, "@improntaBiometrica", System.Data.ParameterDirection.Input, fidelity.improntaBiometrica, System.Data.SqlDbType.NVarChar, 50)
                ' The company code goes here with length 16, while the same value is passed as
                ' @keyaz with length 3.
                AddParameter(pCmd, "@codAzienda", System.Data.ParameterDirection.Input, ElriTor.AppParameters.Azienda.ToUpper, System.Data.SqlDbType.NChar, 16)
                ' The current user code and the workstation are stored with each new card.
                ' UpdateFidelity does not send them.
                AddParameter(pCmd, "@utente", System.Data.ParameterDirection.Input, _VG_UTENTE_codice, System.Data.SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codPostazione", System.Data.ParameterDirection.Input, ElriTor.AppParameters.Postazione, System.Data.SqlDbType.NChar, 10)

                pParam = AddParameter(pCmd, "@code", System.Data.ParameterDirection.Output, "", System.Data.SqlDbType.NChar, 16)


                .ExecuteNonQuery()

                ' Overwritten by each inserted card, so it holds only the latest code. The caller
                ' must link it before the next card is inserted.
                _codFidelity = pParam.Value
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Links the given card code to _codCliente under the current company. Zero affected rows sets
    ''' errCode -2, which makes the caller roll back the whole save.
    ''' </summary>
    Private Sub InsertFidelityClienti(ByRef pCmd As SqlClient.SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Integer, codice As String)
        Try
            With pCmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_INSERT_FIDELITY_CLIENTI"

                .CommandType = CommandType.StoredProcedure
                AddParameter(pCmd, "@key", System.Data.ParameterDirection.Input, AppParameters.Radice.ToUpper, System.Data.SqlDbType.NChar, 3)
                AddParameter(pCmd, "@keyaz", System.Data.ParameterDirection.Input, AppParameters.Azienda.ToUpper, System.Data.SqlDbType.NChar, 3)

                AddParameter(pCmd, "@codecliente", System.Data.ParameterDirection.Input, _codCliente, System.Data.SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codefidelity", System.Data.ParameterDirection.Input, codice, System.Data.SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codAzienda", System.Data.ParameterDirection.Input, ElriTor.AppParameters.Azienda.ToUpper, System.Data.SqlDbType.NChar, 16)

                If .ExecuteNonQuery = 0 Then
                    MSG_ERR(ERRORINSERTONTABLE & " FIDELITY_CLIENTI", True)
                    errCode = -2
                End If
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            errCode = -1
        End Try
    End Sub

    Private Sub UpdateFidelity(ByRef pCmd As SqlClient.SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Integer, fidelity As ElriTor.Values.Fidelity)
        Try
            With pCmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_UPDATE_FIDELITY"
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@code", System.Data.ParameterDirection.Input, fidelity.codice, System.Data.SqlDbType.NChar, 16)
                AddParameter(pCmd, "@euro", System.Data.ParameterDirection.Input, fidelity.euro, System.Data.SqlDbType.Float, 0)
                AddParameter(pCmd, "@punti", System.Data.ParameterDirection.Input, fidelity.punti, System.Data.SqlDbType.Float, 0)
                .Parameters.Add(GetParDecimal__IN("@valoreCorrente", fidelity.valoreCorrente, 18, 9))
                AddParameter(pCmd, "@fidoMassimo", System.Data.ParameterDirection.Input, fidelity.fidoMassimo, System.Data.SqlDbType.Float, 0)
                AddParameter(pCmd, "@validitaPeriodica", System.Data.ParameterDirection.Input, fidelity.validitaPeriodica, System.Data.SqlDbType.Bit, 0)
                AddParameter(pCmd, "@inizioValidita", System.Data.ParameterDirection.Input, fidelity.inizioValidita, System.Data.SqlDbType.SmallDateTime, 0)
                AddParameter(pCmd, "@fineValidita", System.Data.ParameterDirection.Input, fidelity.fineValidita, System.Data.SqlDbType.SmallDateTime, 0)
                AddParameter(pCmd, "@idTipologia", System.Data.ParameterDirection.Input, fidelity.idTipologia, System.Data.SqlDbType.TinyInt, 0)
                AddParameter(pCmd, "@idUnita", System.Data.ParameterDirection.Input, fidelity.idUnita, System.Data.SqlDbType.TinyInt, 0)
                AddParameter(pCmd, "@immagine", System.Data.ParameterDirection.Input, fidelity.immagine, System.Data.SqlDbType.NVarChar, 255)
                AddParameter(pCmd, "@bonus", System.Data.ParameterDirection.Input, fidelity.bonus, System.Data.SqlDbType.Float, 0)
                AddParameter(pCmd, "@sogliaBonus", System.Data.ParameterDirection.Input, fidelity.sogliaBonus, System.Data.SqlDbType.Float, 0)
                AddParameter(pCmd, "@ripetitivo", System.Data.ParameterDirection.Input, fidelity.ripetitivo, System.Data.SqlDbType.Bit, 0)
                AddParameter(pCmd, "@stampaTagliando", System.Data.ParameterDirection.Input, fidelity.stampaTagliando, System.Data.SqlDbType.Bit, 0)
                AddParameter(pCmd, "@barcode", System.Data.ParameterDirection.Input, fidelity.barcode, System.Data.SqlDbType.NVarChar, 50)
                AddParameter(pCmd, "@barcode2D", System.Data.ParameterDirection.Input, fidelity.barcode2D, System.Data.SqlDbType.NVarChar, 50)
                AddParameter(pCmd, "@improntaBiometrica", System.Data.ParameterDirection.Input, fidelity.improntaBiometrica, System.Data.SqlDbType.NVarChar, 50)
                AddParameter(pCmd, "@codAzienda", System.Data.ParameterDirection.Input, ElriTor.AppParameters.Azienda.ToUpper, System.Data.SqlDbType.NChar, 16)

                If .ExecuteNonQuery = 0 Then
                    MSG_ERR(ERRORUPDATEONTABLE & " FIDELITY", True)
                    errCode = -2
                End If
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Removes one card by code. Only an exception sets errCode: a code that matches no row still
    ''' counts as success, so the removal loop goes on.
    ''' </summary>
    Private Sub DeleteFidelity(ByRef pCmd As SqlClient.SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Integer, codice As String)
        Try
            With pCmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_DELETE_FIDELITY"
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@code", System.Data.ParameterDirection.Input, codice, System.Data.SqlDbType.NChar, 16)

                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            errCode = -1
        End Try
    End Sub


#End Region

End Class
