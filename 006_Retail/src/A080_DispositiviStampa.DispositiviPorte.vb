' Keeps the serial ports of two devices of the current station (ids PHOTO_EURO_3 and
' GQ8CARDSREADER_AZZURRA) in the headquarters database and in the form's port combo boxes. Opening
' either device combo fills it with the station's free ports, leaving out ports already shown in
' the other device combo and in _CmbPorta. Picking a different entry runs one transaction that
' deletes the device's row and, unless the blank entry was picked, inserts a new row with fixed
' serial settings. The two helpers share the caller's command and transaction and report failure
' through a ByRef error code instead of throwing. The fields _portaPhotoEuro and _portaAzzurra
' cache the last stored port, and for GQ8CARDSREADER_AZZURRA the device object in _AZZURRA_Device
' of the calling A010_Principale form is disposed and, for a real port, rebuilt on the new port.
Imports ElriTor
Partial Public Class A080_DispositiviStampa
    Inherits System.Windows.Forms.Form

#Region " Declarations "

    ''' <summary>
    ''' Value type bundling a code, a name and an integer group number; Dim inside a Structure
    ''' declares Public fields, so code in this class can read and set all three directly.
    ''' </summary>
    Private Structure CategoriaGruppoComanda
        Dim codice As String
        Dim denominazione As String
        Dim gruppoComanda As Integer
    End Structure

#End Region

#Region " Types "
    ' Device ids of the station's serial readers, as A080.2 asks getIfDispositivoIsPresent for them.
    Private Const PHOTO_EURO_3 As Integer = 0
    Private Const GQ8CARDSREADER_AZZURRA As Integer = 1
#End Region

    Private Function getIfDispositivoIsPresent(IDDisp As Integer) As Integer
        Dim cReturn As Integer = PHOTO_EURO_3
        Dim cConn As SqlClient.SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand = Nothing

        Try
            If IsNothing(cConn) Then
                cConn = New SqlClient.SqlConnection
            End If
            ' Each call opens its own connection to the headquarters database, and the Finally
            ' block passes it to CheckConnection on success and failure alike.
            cConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.HeadQuarter)
            cConn.Open()
            cmd = cConn.CreateCommand()

            With cmd
                .CommandText = "SP_GET_PHOTOEURO3_BY_POSTAZIONE"
                .CommandType = CommandType.StoredProcedure
            End With

            ' The station code comes from AppParameters.Postazione, so the lookup always concerns
            ' the station running the program.
            AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)

            Dim pDescrizione As SqlClient.SqlParameter, pBaud As SqlClient.SqlParameter, pParita As SqlClient.SqlParameter, pDato As SqlClient.SqlParameter, pStop As SqlClient.SqlParameter, pPorta As SqlClient.SqlParameter, pFlusso As SqlClient.SqlParameter, pLastTotal As SqlClient.SqlParameter, pResult As SqlClient.SqlParameter
            pDescrizione = AddParameter(cmd, "@descrizione", ParameterDirection.Output, "", SqlDbType.VarChar, 100)
            pBaud = AddParameter(cmd, "@baud", ParameterDirection.Output, 0, SqlDbType.Int)
            pParita = AddParameter(cmd, "@parita", ParameterDirection.Output, "", SqlDbType.Char, 1)
            pDato = AddParameter(cmd, "@dato", ParameterDirection.Output, 0, SqlDbType.Int)
            pStop = AddParameter(cmd, "@stop", ParameterDirection.Output, 0, SqlDbType.Int)
            pPorta = AddParameter(cmd, "@porta", ParameterDirection.Output, 0, SqlDbType.Int)
            pFlusso = AddParameter(cmd, "@flusso", ParameterDirection.Output, 0, SqlDbType.Int)
            pLastTotal = AddParameter(cmd, "@lastTotal", ParameterDirection.Output, 0, SqlDbType.Int)
            pResult = AddParameter(cmd, "@result", ParameterDirection.Output, 0, SqlDbType.Int)

            AddParameter(cmd, "@IDDispositivo", ParameterDirection.Input, IDDisp, SqlDbType.Int)

            ' Output parameter values are filled in only once ExecuteNonQuery returns, so pPorta
            ' is read after the call; clearing cmd does not drop the parameter objects already
            ' held in local variables.
            cmd.ExecuteNonQuery()
            cmd = Nothing
            cReturn = pPorta.Value

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(cConn)
        End Try

        Return cReturn
    End Function

    Private Function getDenominazioneFromIDPorta(ID As Integer) As String
        Dim cReturn As String = ""
        Dim cConn As SqlClient.SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand = Nothing

        Try
            If IsNothing(cConn) Then
                cConn = New SqlClient.SqlConnection
            End If
            cConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.HeadQuarter)
            cConn.Open()
            cmd = cConn.CreateCommand()

            With cmd
                .CommandText = "SP_SELECT_DENOMINAZIONE_PORTA_FROM_ID"
                .CommandType = CommandType.StoredProcedure
            End With

            AddParameter(cmd, "@codice", ParameterDirection.Input, ID, SqlDbType.Int)
            Dim pDenominazione As SqlClient.SqlParameter = AddParameter(cmd, "@denominazione", ParameterDirection.Output, "", SqlDbType.VarChar, 100)

            cmd.ExecuteNonQuery()
            cmd = Nothing
            cReturn = pDenominazione.Value

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(cConn)
        End Try

        Return cReturn
    End Function

#Region "Events PhotoEuro"
    ''' <summary>
    ''' Runs each time either device combo opens, so the list shows the ports free for this station
    ''' at that moment rather than a list loaded once. The Select on the sender's Name decides which
    ''' combo is refilled; each branch reads the reader to its end and then closes it.
    ''' </summary>
    Private Sub _cmbPortaDispositivo_DropDown(sender As Object, e As EventArgs) Handles _cmbPortaPhotoEuro.DropDown, _cmbPortaAzzurra.DropDown
        Dim cConn As New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand = Nothing


        Try
            If IsNothing(cConn) Then
                cConn = New SqlClient.SqlConnection
            End If
            cConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.HeadQuarter)
            cConn.Open()
            cmd = cConn.CreateCommand()

            With cmd
                .CommandText = "SP_SELECT_PORTACOMUNICAZIONE_LIBERA_BYCODEPOSTAZIONE"
                .CommandType = CommandType.StoredProcedure
            End With

            AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)

            ' Only the first column of each row is used, converted to text, as the port name.
            Dim sdrPorte As SqlClient.SqlDataReader = cmd.ExecuteReader

            With sender
                Select Case (CType(sender, Control).Name)
                    Case "_cmbPortaPhotoEuro"
                        _cmbPortaPhotoEuro.Items.Clear()
                        ' The blank first entry lets the user clear the device; the
                        ' SelectedIndexChanged handler treats a blank text as removal of the
                        ' device's row.
                        _cmbPortaPhotoEuro.Items.Add("")
                        With sdrPorte
                            Do While .Read
                                ' A port is listed only if it differs from the text of _CmbPorta
                                ' and of the Azzurra combo, so the same port is not offered to two
                                ' devices at once. Example: free ports COM1, COM2 and COM3, with
                                ' _CmbPorta on COM1 and the Azzurra combo on COM3, leave the blank
                                ' entry and COM2.
                                If sdrPorte.Item(0).ToString <> _CmbPorta.Text And sdrPorte.Item(0).ToString <> _cmbPortaAzzurra.Text Then
                                    WriteOnComboBox(_cmbPortaPhotoEuro, sdrPorte.Item(0))
                                End If
                            Loop
                            .Close()
                        End With

                    Case "_cmbPortaAzzurra"
                        _cmbPortaAzzurra.Items.Clear()
                        _cmbPortaAzzurra.Items.Add("")

                        With sdrPorte
                            Do While .Read
                                ' Mirror of the branch above: here the PhotoEuro combo's text is
                                ' excluded instead of the Azzurra one.
                                If sdrPorte.Item(0).ToString <> _CmbPorta.Text And sdrPorte.Item(0).ToString <> _cmbPortaPhotoEuro.Text Then
                                    WriteOnComboBox(_cmbPortaAzzurra, sdrPorte.Item(0))
                                End If
                            Loop
                            .Close()
                        End With

                End Select

            End With
            cmd = Nothing

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(cConn)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the port picked in either device combo. A blank text removes the device's row in its
    ''' own transaction and returns. Any other text deletes and re-inserts the row in one
    ''' transaction, so a failure in either step rolls back both. Each database error is reported to
    ''' the user, and the handler itself does not rethrow.
    ''' </summary>
    Private Sub _cmbPortaDispositivo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles _cmbPortaPhotoEuro.SelectedIndexChanged, _cmbPortaAzzurra.SelectedIndexChanged
        Try
            Dim cErrCode As Integer = 0
            Select Case CType(sender, Control).Name
                Case "_cmbPortaPhotoEuro"

                    ' Comparing against the cached _portaPhotoEuro, not the previous index, means
                    ' choosing the port already stored causes no database work.
                    If _cmbPortaPhotoEuro.Text <> _portaPhotoEuro Then
                        'v. - 28.02.2017
                        'Gestione correzione modifiche dispositivo
                        'New rev.
                        If _cmbPortaPhotoEuro.Text.Trim = "" Then
                            Dim cConnDel As SqlClient.SqlConnection = Nothing
                            Dim cmdDel As SqlClient.SqlCommand = Nothing
                            Dim transDel As SqlClient.SqlTransaction
                            Dim errCodeDel As Short = 0

                            Try
                                If IsNothing(cConnDel) Then
                                    cConnDel = New SqlClient.SqlConnection
                                End If
                                cConnDel.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.HeadQuarter)
                                cConnDel.Open()

                                ' The transaction is handed to rimuoviDispositivoDallaPostazione,
                                ' which attaches it to the command; the delete becomes permanent
                                ' only with the Commit below.
                                transDel = cConnDel.BeginTransaction(IsolationLevel.ReadUncommitted)
                                cmdDel = cConnDel.CreateCommand()

                                'Eliminazione eventuale porta impostata
                                rimuoviDispositivoDallaPostazione(cConnDel, cmdDel, transDel, errCodeDel, PHOTO_EURO_3)

                                If errCodeDel = 0 Then
                                    transDel.Commit()
                                Else
                                    'Mostro il messaggio di errore solo in caso di fallimento della transazione
                                    VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
                                    transDel.Rollback()
                                End If

                                'Dispositivo non selezionato!
                                _portaPhotoEuro = ""
                                Exit Sub

                            Catch ex As Exception
                                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
                                Exit Sub
                            Finally
                                CheckConnection(cConnDel)
                            End Try
                            'FINE New rev.
                        End If

                        ' Non-blank selection: a second connection and transaction replace the
                        ' device's row with one for the chosen port.
                        Dim cConn As SqlClient.SqlConnection = Nothing
                        Dim cmd As SqlClient.SqlCommand = Nothing
                        Dim trans As SqlClient.SqlTransaction
                        Dim errCode As Short = 0

                        Try
                            If IsNothing(cConn) Then
                                cConn = New SqlClient.SqlConnection
                            End If
                            cConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.HeadQuarter)
                            cConn.Open()

                            trans = cConn.BeginTransaction(IsolationLevel.ReadUncommitted)
                            cmd = cConn.CreateCommand()

                            'Eliminazione eventuale porta impostata
                            rimuoviDispositivoDallaPostazione(cConn, cmd, trans, errCode, PHOTO_EURO_3)

                            ' The insert runs only when the delete succeeded; errCode is shared
                            ' ByRef, so the first failing helper leaves it at -1 and the
                            ' transaction is rolled back after a single general message.
                            If errCode = 0 Then
                                'Inserimento nuova porta
                                inserisciDispositivoPerLaPostazione(cConn, cmd, trans, errCode, _cmbPortaPhotoEuro.Text, PHOTO_EURO_3)

                                If errCode = 0 Then
                                    trans.Commit()
                                Else
                                    'Mostro il messaggio di errore solo in caso di fallimento della transazione
                                    VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
                                    trans.Rollback()
                                End If
                            Else
                                'Mostro il messaggio di errore solo in caso di fallimento della transazione
                                VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
                                trans.Rollback()
                            End If

                            ' The cache follows the combo text only after the database calls have
                            ' succeeded. The comparison above then ignores a repeat of this
                            ' selection.
                            If errCode = 0 Then
                                _portaPhotoEuro = _cmbPortaPhotoEuro.Text
                            End If

                        Catch ex As Exception
                            ' Exceptions outside the helpers, such as a failed Open or Commit,
                            ' land here; the cache line above is then skipped, so _portaPhotoEuro
                            ' keeps its old value.
                            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
                        Finally
                            CheckConnection(cConn)
                        End Try
                    End If

                Case "_cmbPortaAzzurra"

                    If _cmbPortaAzzurra.Text <> _portaAzzurra Then
                        'v. - 28.02.2017
                        'Gestione correzione modifiche dispositivo
                        'New rev.
                        If _cmbPortaAzzurra.Text.Trim = "" Then
                            ' Before the Azzurra row is removed, the reader object held by the
                            ' calling form is disposed and cleared, so the form no longer holds a
                            ' reader for the deselected port even if the database step below
                            ' fails.
                            If Not IsNothing(CType(_chiamante, A010_Principale)._AZZURRA_Device) Then
                                CType(_chiamante, A010_Principale)._AZZURRA_Device.Dispose()
                                CType(_chiamante, A010_Principale)._AZZURRA_Device = Nothing
                            End If

                            Dim cConn As SqlClient.SqlConnection = Nothing
                            Dim cmd As SqlClient.SqlCommand = Nothing
                            Dim trans As SqlClient.SqlTransaction
                            Dim errCode As Short = 0

                            Try
                                If IsNothing(cConn) Then
                                    cConn = New SqlClient.SqlConnection
                                End If
                                cConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.HeadQuarter)
                                cConn.Open()

                                trans = cConn.BeginTransaction(IsolationLevel.ReadUncommitted)
                                cmd = cConn.CreateCommand()

                                'Eliminazione eventuale porta impostata
                                rimuoviDispositivoDallaPostazione(cConn, cmd, trans, errCode, GQ8CARDSREADER_AZZURRA)

                                If errCode = 0 Then
                                    trans.Commit()
                                Else
                                    'Mostro il messaggio di errore solo in caso di fallimento della transazione
                                    VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
                                    trans.Rollback()
                                End If

                                'Dispositivo non selezionato!
                                _portaAzzurra = ""
                                Exit Sub

                            Catch ex As Exception
                                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
                                Exit Sub
                            Finally
                                CheckConnection(cConn)
                            End Try
                            'FINE New rev.
                        End If

                        'v. 1.1
                        'Gestione inserimento dispositivo //_Device
                        Try
                            ' Any existing reader is disposed before a new one is built, so the
                            ' form holds at most one reader object, and the new reader is built
                            ' before the database is touched.
                            If Not IsNothing(CType(_chiamante, A010_Principale)._AZZURRA_Device) Then
                                CType(_chiamante, A010_Principale)._AZZURRA_Device.Dispose()
                                CType(_chiamante, A010_Principale)._AZZURRA_Device = Nothing
                            End If
                            ' The port number is taken from the fourth character on: for a text
                            ' such as COM12, Mid gives 12, and CInt makes it the integer passed to
                            ' the reader along with _VG_AZZURRAREADER_TIMESCAN and True. A text
                            ' whose tail is not numeric makes CInt throw, which lands in the outer
                            ' Catch.
                            CType(_chiamante, A010_Principale)._AZZURRA_Device = New LibreriaRegistratori.DISPOSITIVO_GQ8CardsReader(CInt(Mid(_cmbPortaAzzurra.Text, 4)), _VG_AZZURRAREADER_TIMESCAN, True)

                            ' This inner Try handles database exceptions itself, so they show the
                            ' trace message and leave the new reader in place; failures in
                            ' disposing or building the reader reach the outer Catch instead.
                            Dim cConn As SqlClient.SqlConnection = Nothing
                            Dim cmd As SqlClient.SqlCommand = Nothing
                            Dim trans As SqlClient.SqlTransaction
                            Dim errCode As Short = 0

                            Try
                                If IsNothing(cConn) Then
                                    cConn = New SqlClient.SqlConnection
                                End If
                                cConn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.HeadQuarter)
                                cConn.Open()

                                trans = cConn.BeginTransaction(IsolationLevel.ReadUncommitted)
                                cmd = cConn.CreateCommand()

                                'Eliminazione eventuale porta impostata
                                rimuoviDispositivoDallaPostazione(cConn, cmd, trans, errCode, GQ8CARDSREADER_AZZURRA)

                                If errCode = 0 Then
                                    'Inserimento nuova porta
                                    inserisciDispositivoPerLaPostazione(cConn, cmd, trans, errCode, _cmbPortaAzzurra.Text, GQ8CARDSREADER_AZZURRA)

                                    If errCode = 0 Then
                                        trans.Commit()
                                    Else
                                        'Mostro il messaggio di errore solo in caso di fallimento della transazione
                                        VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
                                        trans.Rollback()
                                    End If
                                Else
                                    'Mostro il messaggio di errore solo in caso di fallimento della transazione
                                    VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
                                    trans.Rollback()
                                End If

                                If errCode = 0 Then
                                    ' As in the PhotoEuro branch, the cache moves to the new port
                                    ' only after a commit.
                                    _portaAzzurra = _cmbPortaAzzurra.Text
                                End If

                            Catch ex As Exception
                                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
                            Finally
                                CheckConnection(cConn)
                            End Try
                        Catch ex As Exception
                            ' Building the reader failed: any reader still referenced is disposed
                            ' and cleared, the user is told, and the combo text is blanked, while
                            ' _portaAzzurra keeps its previous value.
                            If Not IsNothing(CType(_chiamante, A010_Principale)._AZZURRA_Device) Then
                                CType(_chiamante, A010_Principale)._AZZURRA_Device.Dispose()
                                CType(_chiamante, A010_Principale)._AZZURRA_Device = Nothing
                            End If
                            VisualizzazioneMessaggi.MSG_INFO("Connessione Azzurra Reader non riuscita.", True)
                            _cmbPortaAzzurra.Text = ""
                        End Try
                    End If

            End Select

        Catch ex As Exception
            ' Catches what the inner blocks do not, for example a failed cast of the sender to
            ' Control or of _chiamante to A010_Principale.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes this station's row for the given device id through
    ''' SP_DELETE_PHOTOEURO3_BY_POSTAZIONE, using the caller's command and transaction. Exceptions
    ''' are caught, traced without a message box and turned into errCode -1. errCode is not reset to
    ''' 0 here, so the caller starts it at 0 and decides on commit or rollback.
    ''' </summary>
    Private Sub rimuoviDispositivoDallaPostazione(ByRef cConn As SqlClient.SqlConnection, pCmd As SqlClient.SqlCommand, trans As SqlClient.SqlTransaction, ByRef errCode As Short, IDDisp As Integer)
        Try
            With pCmd
                ' Parameters are cleared because the same command object is reused for the insert
                ' that follows in the same transaction.
                .Parameters.Clear()
                ' SqlClient refuses to run a command on a connection with a pending local
                ' transaction unless the command's Transaction is that transaction, so this
                ' assignment is required.
                .Transaction = trans

                .CommandText = "SP_DELETE_PHOTOEURO3_BY_POSTAZIONE"
                .CommandType = CommandType.StoredProcedure
            End With

            AddParameter(pCmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            AddParameter(pCmd, "@IDDispositivo", ParameterDirection.Input, IDDisp, SqlDbType.Int, 0)

            pCmd.ExecuteNonQuery()

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the device row for this station through SP_INSERT_PHOTOEURO3 with the port text from
    ''' the combo and fixed line settings. Like the delete helper, it reuses the caller's command,
    ''' joins the caller's transaction, catches exceptions and reports them only by setting errCode
    ''' to -1.
    ''' </summary>
    Private Sub inserisciDispositivoPerLaPostazione(ByRef cConn As SqlClient.SqlConnection, pCmd As SqlClient.SqlCommand, trans As SqlClient.SqlTransaction, ByRef errCode As Short, porta As String, IDDisp As Integer)
        Try
            With pCmd
                .Parameters.Clear()
                .Transaction = trans

                .CommandText = "SP_INSERT_PHOTOEURO3"
                .CommandType = CommandType.StoredProcedure
            End With

            AddParameter(pCmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            ' Only the baud rate depends on the device: 38400 for PHOTO_EURO_3 and 9600 for
            ' GQ8CARDSREADER_AZZURRA. For any other id, no @baud parameter is added at all.
            If IDDisp = PHOTO_EURO_3 Then
                AddParameter(pCmd, "@baud", ParameterDirection.Input, 38400, SqlDbType.Int, 0)
            ElseIf IDDisp = GQ8CARDSREADER_AZZURRA Then
                AddParameter(pCmd, "@baud", ParameterDirection.Input, 9600, SqlDbType.Int, 0)
            End If
            ' The other settings are the same for both devices: parity "0", 8 data bits, 1 stop
            ' bit, flow control text XON/OFF and a last total of 0.
            AddParameter(pCmd, "@parita", ParameterDirection.Input, "0", SqlDbType.Char, 1)
            AddParameter(pCmd, "@dato", ParameterDirection.Input, 8, SqlDbType.Int, 0)
            AddParameter(pCmd, "@stop", ParameterDirection.Input, 1, SqlDbType.Int, 0)
            ' The port goes as text of up to 15 characters, exactly as shown in the combo, whereas
            ' getIfDispositivoIsPresent reads @porta back as an integer.
            AddParameter(pCmd, "@porta", ParameterDirection.Input, porta, SqlDbType.VarChar, 15)
            AddParameter(pCmd, "@flusso", ParameterDirection.Input, "XON/OFF", SqlDbType.VarChar, 50)
            AddParameter(pCmd, "@lastTotal", ParameterDirection.Input, 0, SqlDbType.Int, 0)
            AddParameter(pCmd, "@IDDispositivo", ParameterDirection.Input, IDDisp, SqlDbType.Int, 0)


            ' If this call throws, the caller rolls back, which also undoes the delete run earlier
            ' in the same transaction.
            pCmd.ExecuteNonQuery()

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub

#End Region 'End Events PhotoEuro

End Class
