' Saves changes to an existing beach booking, held in _structIMPEGNO, back to SQL Server through
' stored procedures. proceduraDiAggiornamento opens the shared _conn and starts a transaction. It
' then passes one SqlCommand to helpers that each clear and reconfigure it: first the booking
' header is updated, then for umbrellas, cabins, sites and accessories the rows linked to this
' customer and booking are deleted and the current ones inserted. On failure a helper shows its
' own message and sets a ByRef errCode, -1 for an exception and -2 when an insert or update
' touches no rows; the caller rolls back on any nonzero value. The progressive-id helpers run a
' procedure and return its integer output parameter as text.
Imports System.Data.SqlClient
Imports ElriTor
Imports ElriTor.GestioneDB
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneErrori

Partial Public Class SpiaggiaPrenotazioni
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "Metodi Ausiliari"
    ''' <summary>
    ''' Links one cabin code to the booking's customer and booking code inside the caller's
    ''' transaction. errCode is only ever set to a nonzero value here, so the caller must start it
    ''' at 0 and check it after each call.
    ''' </summary>
    Private Sub InsertCabineClienti(ByRef pCmd As SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Integer, ByVal codice As String)
        Try
            With pCmd
                ' The command is shared across all helpers, so parameters left over from the
                ' previous procedure must be removed before adding this one's.
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_INSERT_CABINE_CLIENTI"
                .CommandType = CommandType.StoredProcedure

                ' Codes travel as fixed-length NChar(16), the same width used by every code
                ' parameter in this class.
                AddParameter(pCmd, "@codecliente", ParameterDirection.Input, _structIMPEGNO.Cliente.Codice, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codecabina", ParameterDirection.Input, codice, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codeimpegno", ParameterDirection.Input, _structIMPEGNO.Codice, SqlDbType.NChar, 16)

                ' Zero affected rows counts as a failed insert (-2), which makes the caller roll
                ' back the whole update.
                If .ExecuteNonQuery = 0 Then
                    MSG_ERR(ERRORINSERTONTABLE + " CABINE_CLIENTI", True)
                    errCode = -2
                End If
            End With
        Catch ex As Exception
            ' Any exception is shown to the user here and not rethrown, so errCode = -1 is the
            ' only way the caller learns of it.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            errCode = -1
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as InsertCabineClienti, but for a site code and SP_INSERT_SITI_CLIENTI; -2 on
    ''' zero rows and -1 on exception.
    ''' </summary>
    Private Sub InsertSitiClienti(ByRef pCmd As SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Integer, ByVal codice As String)
        Try
            With pCmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_INSERT_SITI_CLIENTI"
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@codecliente", ParameterDirection.Input, _structIMPEGNO.Cliente.Codice, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codesito", ParameterDirection.Input, codice, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codeimpegno", ParameterDirection.Input, _structIMPEGNO.Codice, SqlDbType.NChar, 16)

                If .ExecuteNonQuery = 0 Then
                    MSG_ERR(ERRORINSERTONTABLE + " SITI_CLIENTI", True)
                    errCode = -2
                End If
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            errCode = -1
        End Try

    End Sub

    ''' <summary>
    ''' Writes one accessory of the booking. With no PeriodiImpegno it inserts a single row whose
    ''' date and time fields are all -1. Otherwise it inserts one row per period, each carrying the
    ''' same customer, accessory, quantity and booking day. Unlike the cabin and site inserts, a
    ''' zero row count is not turned into -2.
    ''' </summary>
    Private Sub InsertAccessoriClienti(ByRef pCmd As SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Integer, ByVal preAcc As CostantiSpiaggia.PrenotazioneAccessorio_Spiaggia)
        Dim i As Integer

        Try
            With pCmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_INSERT_ACCESSORI_CLIENTI"
                .CommandType = CommandType.StoredProcedure

                ' A Nothing period array is the case handled with -1 placeholders below. An array
                ' with elements goes through the loop, one execution per element.
                If IsNothing(preAcc.PeriodiImpegno) Then
                    .Parameters.Clear()

                    AddParameter(pCmd, "@codecliente", ParameterDirection.Input, _structIMPEGNO.Cliente.Codice, SqlDbType.NChar, 16)
                    AddParameter(pCmd, "@codeaccessorio", ParameterDirection.Input, preAcc.CodiceAccessorio, SqlDbType.NChar, 16)
                    AddParameter(pCmd, "@codeimpegno", ParameterDirection.Input, _structIMPEGNO.Codice, SqlDbType.NChar, 16)
                    AddParameter(pCmd, "@quantita", ParameterDirection.Input, preAcc.Quantita, SqlDbType.Int, 0)
                    AddParameter(pCmd, "@giornoprenotazione", ParameterDirection.Input, preAcc.GiornoPrenotazione, SqlDbType.DateTime, 0)
                    AddParameter(pCmd, "@anno", ParameterDirection.Input, -1, SqlDbType.Int, 0)
                    AddParameter(pCmd, "@mese", ParameterDirection.Input, -1, SqlDbType.Int, 0)
                    AddParameter(pCmd, "@giorno", ParameterDirection.Input, -1, SqlDbType.Int, 0)
                    AddParameter(pCmd, "@dalleore", ParameterDirection.Input, -1, SqlDbType.Int, 0)
                    AddParameter(pCmd, "@dalleminuti", ParameterDirection.Input, -1, SqlDbType.Int, 0)
                    AddParameter(pCmd, "@alleore", ParameterDirection.Input, -1, SqlDbType.Int, 0)
                    AddParameter(pCmd, "@alleminuti", ParameterDirection.Input, -1, SqlDbType.Int, 0)


                    .ExecuteNonQuery()
                Else
                    ' UBound gives the last index, so an array of three periods runs i = 0, 1, 2
                    ' and calls the procedure three times.
                    For i = 0 To UBound(preAcc.PeriodiImpegno)
                        ' Parameters are rebuilt on every pass because each execution needs its
                        ' own period values.
                        .Parameters.Clear()

                        AddParameter(pCmd, "@codecliente", ParameterDirection.Input, _structIMPEGNO.Cliente.Codice, SqlDbType.NChar, 16)
                        AddParameter(pCmd, "@codeaccessorio", ParameterDirection.Input, preAcc.CodiceAccessorio, SqlDbType.NChar, 16)
                        AddParameter(pCmd, "@codeimpegno", ParameterDirection.Input, _structIMPEGNO.Codice, SqlDbType.NChar, 16)
                        AddParameter(pCmd, "@quantita", ParameterDirection.Input, preAcc.Quantita, SqlDbType.Int, 0)
                        AddParameter(pCmd, "@giornoprenotazione", ParameterDirection.Input, preAcc.GiornoPrenotazione, SqlDbType.DateTime, 0)
                        AddParameter(pCmd, "@anno", ParameterDirection.Input, preAcc.PeriodiImpegno(i).Anno, SqlDbType.Int, 0)
                        AddParameter(pCmd, "@mese", ParameterDirection.Input, preAcc.PeriodiImpegno(i).Mese, SqlDbType.Int, 0)
                        AddParameter(pCmd, "@giorno", ParameterDirection.Input, preAcc.PeriodiImpegno(i).Giorno, SqlDbType.Int, 0)
                        AddParameter(pCmd, "@dalleore", ParameterDirection.Input, preAcc.PeriodiImpegno(i).DalleOre, SqlDbType.Int, 0)
                        AddParameter(pCmd, "@dalleminuti", ParameterDirection.Input, preAcc.PeriodiImpegno(i).DalleMinuti, SqlDbType.Int, 0)
                        ' An end time of 00:00 is sent as 24:00. For example, a period from 14:30
                        ' to 0:00 is stored as dalleore 14, dalleminuti 30, alleore 24, alleminuti
                        ' 0, so the end stays after the start on the same day.
                        If preAcc.PeriodiImpegno(i).AlleOre = 0 And preAcc.PeriodiImpegno(i).AlleMinuti = 0 Then
                            AddParameter(pCmd, "@alleore", ParameterDirection.Input, 24, SqlDbType.Int, 0)
                            AddParameter(pCmd, "@alleminuti", ParameterDirection.Input, 0, SqlDbType.Int, 0)
                        Else
                            AddParameter(pCmd, "@alleore", ParameterDirection.Input, preAcc.PeriodiImpegno(i).AlleOre, SqlDbType.Int, 0)
                            AddParameter(pCmd, "@alleminuti", ParameterDirection.Input, preAcc.PeriodiImpegno(i).AlleMinuti, SqlDbType.Int, 0)
                        End If


                        .ExecuteNonQuery()
                    Next
                End If


            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            errCode = -1
        End Try

    End Sub

    Private Function GetProgIdForCodeImpegno(ByVal pConn As SqlConnection, ByVal trans As SqlTransaction) As String
        Dim pCmd As SqlCommand = pConn.CreateCommand
        Dim pPar As SqlParameter = New SqlParameter

        Try
            With pCmd
                .Transaction = trans
                .CommandText = "SP_SELECT_PROGID_IMPEGNI"
                .CommandType = CommandType.StoredProcedure


                ' The output parameter is kept so its value can be read once the procedure has
                ' run.
                pPar = AddParameter(pCmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)

                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Throw
        End Try
        ' The output value is read only after ExecuteNonQuery, since that is when SqlClient fills
        ' output parameters.
        _countImpegno = pPar.Value
        Return pPar.Value.ToString
    End Function

    ''' <summary>
    ''' Counterpart of GetProgIdForCodeImpegno for SP_SELECT_PROGID_CLIENTI; the value is also
    ''' stored in _countCliente.
    ''' </summary>
    Private Function GetProgIdForCodeCliente(ByVal pConn As SqlConnection, ByVal trans As SqlTransaction) As String
        Dim pCmd As SqlCommand = pConn.CreateCommand
        Dim pPar As SqlParameter = New SqlParameter

        Try
            With pCmd
                .Transaction = trans
                .CommandText = "SP_SELECT_PROGID_CLIENTI"
                .CommandType = CommandType.StoredProcedure


                pPar = AddParameter(pCmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)

                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Throw
        End Try
        _countCliente = pPar.Value
        Return pPar.Value.ToString
    End Function

    ''' <summary>
    ''' Reads the next customer progressive id without a transaction, opening the shared _conn
    ''' itself instead of taking one from the caller. Unlike GetProgIdForCodeCliente it does not
    ''' update _countCliente.
    ''' </summary>
    Private Function GetProgIdForCodeClienteWithoutTran() As String
        Dim pCmd As SqlCommand = Nothing
        Dim pPar As New SqlParameter
        Try

            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If

            ' The connection string is reset on every call, so a previous use of _conn with
            ' another string does not carry over.
            _conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.RIS)
            _conn.Open()
            pCmd = _conn.CreateCommand
            With pCmd
                .CommandText = "SP_SELECT_PROGID_CLIENTI"
                .CommandType = CommandType.StoredProcedure
                pPar = AddParameter(pCmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            Throw

        Finally
            ' CheckConnection runs whether or not the call failed. The output value is read after
            ' the Finally block, once the procedure has completed.
            If Not (IsNothing(_conn)) Then
                CheckConnection(_conn)
            End If

        End Try
        Return pPar.Value.ToString
    End Function

    ''' <summary>
    ''' Entry point of the save. Nothing happens when CheckIsEmpty reports missing data. Each step
    ''' must leave errCode at 0 for the next one to run; the first nonzero value rolls back
    ''' everything done so far and leaves the form open.
    ''' </summary>
    Private Sub proceduraDiAggiornamento()
        Dim tmpCmd As SqlClient.SqlCommand = Nothing
        If Not (CheckIsEmpty()) Then
            Try
                Dim errCode As Integer = 0
                Dim trans As SqlClient.SqlTransaction

                If IsNothing(_conn) Then
                    _conn = New SqlClient.SqlConnection
                End If

                _conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.RIS)
                _conn.Open()
                ' One transaction covers the header update and all delete and insert steps, so a
                ' failure in any of them leaves the stored booking unchanged.
                trans = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)
                ' A single command object is reused for every step; each helper resets its text,
                ' type, transaction and parameters.
                tmpCmd = _conn.CreateCommand

                UpdateImpegno(tmpCmd, trans, errCode)
                If errCode <> 0 Then
                    trans.Rollback()
                    ' Exit Sub inside Try still runs the Finally block, which closes the
                    ' connection after the rollback.
                    Exit Sub
                End If

                ' Old umbrella rows are deleted before the current list is inserted, so the stored
                ' set ends up exactly equal to _structIMPEGNO.Ombrelloni.
                DeleteOmbrelloniClienti(tmpCmd, trans, errCode, _structIMPEGNO.Cliente.Codice, _structIMPEGNO.Codice)
                If errCode <> 0 Then
                    trans.Rollback()
                    Exit Sub
                End If

                ' A Nothing array means no items of that kind. After the delete, the booking is
                ' left with none of them.
                If Not IsNothing(_structIMPEGNO.Ombrelloni) Then
                    For i As Integer = 0 To UBound(_structIMPEGNO.Ombrelloni)
                        InsertOmbrelloniClienti(tmpCmd, trans, errCode, _structIMPEGNO.Ombrelloni(i))
                        If errCode <> 0 Then
                            trans.Rollback()
                            Exit Sub
                        End If
                    Next
                End If

                DeleteCabineClienti(tmpCmd, trans, errCode, _structIMPEGNO.Cliente.Codice, _structIMPEGNO.Codice)
                If errCode <> 0 Then
                    trans.Rollback()
                    Exit Sub
                End If

                If Not IsNothing(_structIMPEGNO.Cabine) Then
                    For i As Integer = 0 To UBound(_structIMPEGNO.Cabine)
                        InsertCabineClienti(tmpCmd, trans, errCode, _structIMPEGNO.Cabine(i))
                        If errCode <> 0 Then
                            trans.Rollback()
                            Exit Sub
                        End If
                    Next
                End If

                DeleteSitiClienti(tmpCmd, trans, errCode, _structIMPEGNO.Cliente.Codice, _structIMPEGNO.Codice)
                If errCode <> 0 Then
                    trans.Rollback()
                    Exit Sub
                End If

                If Not IsNothing(_structIMPEGNO.Siti) Then
                    For i As Integer = 0 To UBound(_structIMPEGNO.Siti)
                        InsertSitiClienti(tmpCmd, trans, errCode, _structIMPEGNO.Siti(i))
                        If errCode <> 0 Then
                            trans.Rollback()
                            Exit Sub
                        End If
                    Next
                End If

                DeleteAccessoriClienti(tmpCmd, trans, errCode, _structIMPEGNO.Cliente.Codice, _structIMPEGNO.Codice)
                If errCode <> 0 Then
                    trans.Rollback()
                    Exit Sub
                End If

                If Not IsNothing(_structIMPEGNO.Accessori) Then
                    For i As Integer = 0 To UBound(_structIMPEGNO.Accessori)
                        ' Accessories with quantity 0 or less are left out. Because their old rows
                        ' were just deleted, setting a quantity to 0 removes that accessory from
                        ' the booking.
                        If _structIMPEGNO.Accessori(i).Quantita > 0 Then
                            InsertAccessoriClienti(tmpCmd, trans, errCode, _structIMPEGNO.Accessori(i))
                            If errCode <> 0 Then
                                trans.Rollback()
                                Exit Sub
                            End If
                        End If
                    Next
                End If

                ' After the commit the form is reset and closed. The Finally block closes _conn if
                ' it is still open.
                trans.Commit()
                CheckConnection(_conn)
                Clear(_txtRagioneSociale, True)
                inizializzaStrutturaIMPEGNO()
                impostaModalitaForm(True)
                Me.Close()

            Catch ex As Exception
                ' Exceptions raised here, such as opening the connection or committing, are only
                ' shown to the user. Helper failures never reach this handler because the helpers
                ' catch their own exceptions.
                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Finally
                If Not (IsNothing(_conn)) Then
                    If _conn.State <> ConnectionState.Closed Then
                        _conn.Close()
                    End If
                End If
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Updates the booking header identified by _structIMPEGNO.Codice with the booking's start and
    ''' end dates. The description is always "PRENOTAZIONE" and the note is empty. Zero affected
    ''' rows gives -2.
    ''' </summary>
    Private Sub UpdateImpegno(ByRef pCmd As SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Integer)
        Try
            With pCmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_UPDATE_IMPEGNI"
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@code", ParameterDirection.Input, _structIMPEGNO.Codice, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@descrizione", ParameterDirection.Input, "PRENOTAZIONE", SqlDbType.NVarChar, 250)
                AddParameter(pCmd, "@datainizio", ParameterDirection.Input, _structIMPEGNO.InizioPrenotazione, SqlDbType.DateTime, 0)
                AddParameter(pCmd, "@datafine", ParameterDirection.Input, _structIMPEGNO.FinePrenotazione, SqlDbType.DateTime, 0)
                AddParameter(pCmd, "@note", ParameterDirection.Input, "", SqlDbType.NVarChar, 250)

                If .ExecuteNonQuery = 0 Then
                    MSG_ERR(ERRORUPDATEONTABLE + " IMPEGNI", True)
                    errCode = -2
                End If

            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            errCode = -1
        End Try

    End Sub


    ''' <summary>
    ''' Sends the customer record to SP_UPDATE_CLIENTI. Name, company, tax code, VAT number, street,
    ''' number, town and agreement come from the form controls; phone, notes, mobiles and document
    ''' come from _structIMPEGNO.Cliente. When no row is updated it shows a message but leaves
    ''' errCode unchanged; only an exception sets it to -1.
    ''' </summary>
    Private Sub UpdateCliente(ByRef pCmd As SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Integer)
        Try
            With pCmd
                .CommandText = "SP_UPDATE_CLIENTI"
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@code", ParameterDirection.Input, _structIMPEGNO.Cliente.Codice, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@nome", ParameterDirection.Input, _txtNome.Text, SqlDbType.NVarChar, 100)
                AddParameter(pCmd, "@cognome", ParameterDirection.Input, _txtCognome.Text, SqlDbType.NVarChar, 100)
                AddParameter(pCmd, "@ragsoc", ParameterDirection.Input, _txtRagioneSociale.Text, SqlDbType.NVarChar, 200)
                AddParameter(pCmd, "@codfisc", ParameterDirection.Input, _txtCodiceFiscale.Text, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@piva", ParameterDirection.Input, _txtPartitaIVA.Text, SqlDbType.NChar, 11)
                AddParameter(pCmd, "@via", ParameterDirection.Input, _txtVia.Text, SqlDbType.NVarChar, 100)
                AddParameter(pCmd, "@numero", ParameterDirection.Input, _txtNumero.Text, SqlDbType.NVarChar, 10)
                AddParameter(pCmd, "@desccomune", ParameterDirection.Input, _cmbComune.Text, SqlDbType.VarChar, 50)
                AddParameter(pCmd, "@telefono", ParameterDirection.Input, _structIMPEGNO.Cliente.Telefono, SqlDbType.NVarChar, 25)
                AddParameter(pCmd, "@descconvenzione", ParameterDirection.Input, _cmbConvenzione.Text, SqlDbType.NVarChar, 250)
                AddParameter(pCmd, "@note", ParameterDirection.Input, _structIMPEGNO.Cliente.Note, SqlDbType.NVarChar, 250)
                AddParameter(pCmd, "@cellulare", ParameterDirection.Input, _structIMPEGNO.Cliente.Cellulare, SqlDbType.NVarChar, 20)
                AddParameter(pCmd, "@cellulare2", ParameterDirection.Input, _structIMPEGNO.Cliente.Cellulare2, SqlDbType.NVarChar, 20)
                AddParameter(pCmd, "@documento", ParameterDirection.Input, _structIMPEGNO.Cliente.Documento, SqlDbType.NVarChar, 20)

                If .ExecuteNonQuery = 0 Then
                    MSG_ERR(ERRORUPDATEONTABLE + " CLIENTI", True)
                End If
            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            errCode = -1
        End Try

    End Sub

    ''' <summary>
    ''' Removes every umbrella row for the given customer and booking codes. Zero deleted rows is
    ''' not an error, since a booking may have had no umbrellas, so only an exception sets errCode.
    ''' </summary>
    Private Sub DeleteOmbrelloniClienti(ByRef pCmd As SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Integer, ByVal codCli As String, ByVal codImp As String)
        Try
            With pCmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_DELETE_OMBRELLONI_CLIENTI"
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@codecliente", ParameterDirection.Input, codCli, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codeimpegno", ParameterDirection.Input, codImp, SqlDbType.NChar, 16)

                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Removes the cabin rows for the customer and booking pair before InsertCabineClienti writes
    ''' the current list. As with umbrellas, deleting nothing leaves errCode at 0.
    ''' </summary>
    Private Sub DeleteCabineClienti(ByRef pCmd As SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Integer, ByVal codCli As String, ByVal codImp As String)
        Try
            With pCmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_DELETE_CABINE_CLIENTI"
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@codecliente", ParameterDirection.Input, codCli, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codeimpegno", ParameterDirection.Input, codImp, SqlDbType.NChar, 16)

                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            errCode = -1
        End Try
    End Sub
#End Region

End Class
