' Holds the table-service logic of the receipt control: summing voucher amounts, checking an
' account before voucher handling opens, reacting to grid clicks, keeping the cover-charge row in
' step with a requested count, and merging or moving tables. Each database helper opens its own
' connection from the Retail connection string, runs one stored procedure, and closes the
' connection in its Finally block. Most helpers show errors through MSG_ERR and swallow them, so
' callers go on with the helper's default result. The grid handlers share
' _bufferSelezioneCambiata. The cover and split paths act on the current account _idCA and redraw
' it with FillConto after each change.
Imports ElriTor
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.OLD_FUNCTION
Imports System.Data.SqlClient
Imports ElriTor.GestioneErrori



Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl



    ''' <summary>
    ''' Returns the sum of the TAGLIO column over every row that SP_SELECT_CONTISCONTRINO_BUONI
    ''' returns for the account, operator and workstation. For example, rows of 5.00 and 7.50 give
    ''' 12.50. With no rows the result is 0.
    ''' </summary>
    Private Function GetBuoniConto(ByVal id As Integer) As Decimal
        Dim importo As Decimal = 0


        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim conn As New SqlConnection
        Try
            If IsNothing(conn) Then
                conn = New SqlClient.SqlConnection
            End If



            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()
            cmd = conn.CreateCommand()
            With cmd
                .CommandText = "SP_SELECT_CONTISCONTRINO_BUONI"
                .CommandType = CommandType.StoredProcedure


                AddParameter(cmd, "@idconto", ParameterDirection.Input, id, SqlDbType.BigInt)
                AddParameter(cmd, "@codOperatore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            End With

            Dim fn As SqlDataReader = cmd.ExecuteReader
            Dim tot As Decimal = 0
            While fn.Read
                ' Each value is turned into a string and then implicitly converted back to Decimal
                ' before it is added, so the conversion follows the current culture's number
                ' format.
                Dim tagl As Decimal = fn.Item("TAGLIO").ToString
                tot += tagl
            End While
            fn.Close()

            importo = tot

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            ' On any failure the error is shown and 0 is returned, so callers cannot tell a
            ' failure apart from an account with no vouchers.
            Return 0
        Finally
            CheckConnection(conn)
        End Try

        Return importo
    End Function
    Private Function CheckOnOpen(ByVal conto As Long) As Boolean
        Dim res As Boolean = True
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim conn As New SqlConnection
        Try
            If IsNothing(conn) Then
                conn = New SqlClient.SqlConnection
            End If
            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()
            cmd = conn.CreateCommand()
            Dim FESENTIPARAMERTER As SqlClient.SqlParameter = Nothing
            Dim FOpenParameter As SqlClient.SqlParameter = Nothing
            With cmd
                .CommandText = "SP_CHECK_FOR_ARTICOLI_ESENTI_ON_BUONIPASTO_OPEN"
                .CommandType = CommandType.StoredProcedure


                AddParameter(cmd, "@idconto", ParameterDirection.Input, conto, SqlDbType.BigInt)
                AddParameter(cmd, "@codOperatore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)


                ' The output parameters are kept in variables so their values can be read once
                ' ExecuteNonQuery has filled them in.
                FESENTIPARAMERTER = AddParameter(cmd, "@fEsenti", ParameterDirection.Output, 0, SqlDbType.Bit, 1)
                FOpenParameter = AddParameter(cmd, "@fOpen", ParameterDirection.Output, 0, SqlDbType.Bit, 1)

                .ExecuteNonQuery()

            End With

            ' The exempt-articles flag is checked first, so when @fEsenti is set the message
            ' appears whatever @fOpen holds.
            If FESENTIPARAMERTER.Value = True Then
                MSG_ERR(Libreria_Impostazioni.ERROR_ON_CHECK_ESENTI_IN_BUONIPASTOFORM, True)
                Return False
            Else
                If FESENTIPARAMERTER.Value = False And FOpenParameter.Value = False Then
                    Return False
                End If
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            CheckConnection(conn)
        End Try

        Return res
    End Function

    ''' <summary>
    ''' Outside split mode, a click on a row can change that row's exit code through the
    ''' B021_SelezioneUscita dialog. In split mode, a click moves the clicked row to the split
    ''' account instead.
    ''' </summary>
    Private Sub _gridDataNEW_CellMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _gridDataNEW.CellMouseUp
        Try

            ' In normal mode the dialog opens only if exit handling is enabled, the restaurant
            ' module is active, and a current row exists.
            If Not _MODESPLIT Then

                If Libreria_Impostazioni._VG_SCONTRINO_DisabilitaGestioneUscita Then Exit Sub
                If Not ElriTor.GUARDIAN._Mod_RISTORANTE Then Exit Sub
                If _gridDataNEW.Rows.Count = 0 Then Exit Sub
                Dim rising As Integer = _gridDataNEW.CurrentRow.Index
                If rising < 0 Then Exit Sub

                ' SelectionChanged sets this flag. The first mouse-up after a selection change is
                ' therefore used up here, and only a click on a row that is already selected opens
                ' the dialog.
                If _bufferSelezioneCambiata Then
                    _bufferSelezioneCambiata = False
                    Exit Sub
                End If

                Dim tbSc As DataRowCollection = _tbScontrino.Rows
                Dim IDRIGA As Long = tbSc.Item(rising).Item("IDRIGA")
                Dim descrizione As String = tbSc.Item(rising).Item("DESCRIZIONE")
                Dim codiceuscita_ As Integer = GetUscitaFromDescrizione(descrizione)

                ' Reset before the dialog opens, so the check after it passes only for an exit set
                ' while the dialog was open.
                USCITA = 0


                Dim frm As New B021_SelezioneUscita(Me, Nothing, 0, 0, descrizione)
                With frm
                    .ShowDialog(Me)
                    .Dispose()
                End With
                frm = Nothing

                ' Acts only when a new exit above zero was chosen and it differs from the code
                ' read from the row's description.
                If USCITA > 0 AndAlso codiceuscita_ <> USCITA() Then
                    Dim QUANTITA As Decimal = 0
                    Dim CODICEARTICOLO As String = ""
                    Dim DESCRIZIONERIGA As String = ""
                    Dim IDRIGAOUT As Long = -1

                    ' Reads the ordered quantity, article code, description and output row id for
                    ' the row. The change is printed only if some quantity was already ordered.
                    GetQuantitaComanda_byRiga(IDRIGA, QUANTITA, CODICEARTICOLO, DESCRIZIONERIGA, IDRIGAOUT)
                    If QUANTITA > 0 Then
                        STAMPA_MSG_USCITA_CAMBIATA(GetDescrizioneVisualizzata(DESCRIZIONERIGA, False), CODICEARTICOLO, QUANTITA, IDRIGAOUT, codiceuscita_, USCITA(), Libreria_Impostazioni._VG_UTENTE_nome)
                    End If
                    ' Replaces the first character of the description with the new exit number.
                    ' For example, "2 PASTA" with exit 3 becomes "3 PASTA". A two-digit exit such
                    ' as 12 gives "12 PASTA", which makes the text one character longer.
                    descrizione = CStr(USCITA()) & Mid(descrizione, 2)
                    ImpostaDescrizioneArticoloCorrente(descrizione)

                End If
                _bufferSelezioneCambiata = False

            Else
                ' Split mode skips the selection-change flag, so every mouse-up on a row moves
                ' that row.
                If _gridDataNEW.Rows.Count = 0 Then Exit Sub
                Dim rising As Integer = _gridDataNEW.CurrentRow.Index
                If rising < 0 Then Exit Sub

                Dim tbSc As DataRowCollection = _tbScontrino.Rows
                Dim IDRIGA As Long = tbSc.Item(rising).Item("IDRIGA")

                ' The row is reassigned to _IDCONTOSPLIT, and the current account is redrawn
                ' without it. RILEGGICONTOSPLIT lets listeners reload the split account.
                WriteNewIDCONTO(IDRIGA, _IDCONTOSPLIT)
                FillConto(_idCA, False)

                RaiseEvent RILEGGICONTOSPLIT()

            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    Public Property USCITA() As Byte
        Get
            Return _uscita
        End Get
        Set(ByVal value As Byte)
            _uscita = value
        End Set
    End Property

    ''' <summary>
    ''' Only raises the flag that the next CellMouseUp checks and clears.
    ''' </summary>
    Private Sub _gridDataNEW_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _gridDataNEW.SelectionChanged
        Try
            _bufferSelezioneCambiata = True
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Makes the cover-charge article in the current account match numeroCopertiTOSET, using the
    ''' count from SP_CONTISCONTRINO_GET_OCCORRENZE_ARTICOLO and its highest row id. When the two
    ''' counts already match, nothing changes.
    ''' </summary>
    Public Sub SincronizzaCopertiScontrino(ByVal numeroCopertiTOSET As Integer)
        Try
            Dim codiceArticolo As String = Libreria_Impostazioni._VG_GESTIONE_COPERTI_CodiceArticolo
            Dim numeroCopertiAttuali As Integer = 0
            Dim IDRigaMax As Long = -1
            GetOccorrenzeArticolo(codiceArticolo, _idCA, AppParameters.Postazione, numeroCopertiAttuali, IDRigaMax)
            If numeroCopertiAttuali <> numeroCopertiTOSET Then

                ' With no cover row yet, the article code is put into the code box and an Enter
                ' key press is simulated, which sends it down the normal article-entry path.
                If numeroCopertiAttuali = 0 And numeroCopertiTOSET > 0 Then
                    _txtCodArticolo.Text = " " & codiceArticolo
                    _txtCodArticolo_KeyPress(Me, New KeyPressEventArgs(Chr(13)))
                    ' The counts are read again so that IDRigaMax points to the newly added row
                    ' before its quantity is set. For example, a target of 4 adds the row and then
                    ' writes 4 into it. A target of 1 keeps the row as entered.
                    GetOccorrenzeArticolo(codiceArticolo, _idCA, AppParameters.Postazione, numeroCopertiAttuali, IDRigaMax)
                    If numeroCopertiTOSET > 1 Then
                        WriteNewQuantita(IDRigaMax, numeroCopertiTOSET)
                        FillConto(_idCA, False)
                    End If
                ElseIf numeroCopertiAttuali > 0 And numeroCopertiTOSET > 0 Then
                    WriteNewQuantita(IDRigaMax, numeroCopertiTOSET)
                    FillConto(_idCA, False)

                ElseIf numeroCopertiAttuali > 0 And numeroCopertiTOSET = 0 Then
                        ' Going to zero covers removes the fidelity data and deletes the highest
                        ' cover row. Turning the timer off and back on restarts its interval for
                        ' the subtotal display.
                        rimuoviFidelity()
                        DelRecordInScontrino(IDRigaMax)
                        FillConto(_idCA, False)


                        _timerSubtotaleDisplay.Enabled = False
                        _timerSubtotaleDisplay.Enabled = True
                    End If

            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Fills both ByRef arguments from the procedure's outputs. If the call fails, they keep
    ''' whatever the caller passed in, which is 0 and -1 at the call sites here.
    ''' </summary>
    Private Sub GetOccorrenzeArticolo(ByVal codiceArticolo As String, ByVal idConto As Long, ByVal codicePostazione As String, ByRef numeroCopertiAttuali As Integer, ByRef IDRigaMax As Long)
        Dim conn As New SqlConnection
        Try
            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()

            Dim vPar(4) As SqlClient.SqlParameter
            vPar(0) = GestioneDB.GetPar__IN("@codiceArticolo", codiceArticolo, SqlDbType.NChar, 16)
            vPar(1) = GestioneDB.GetPar__IN("@idconto", idConto, SqlDbType.BigInt)
            vPar(2) = GestioneDB.GetPar__IN("@codPostazione", codicePostazione, SqlDbType.NChar, 10)
            vPar(3) = GestioneDB.GetPar_OUT("@IDRiga", 0, SqlDbType.BigInt)
            vPar(4) = GestioneDB.GetPar_OUT("@occorrenze", 0, SqlDbType.Int)

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_CONTISCONTRINO_GET_OCCORRENZE_ARTICOLO", vPar)
            IDRigaMax = vPar(3).Value
            numeroCopertiAttuali = vPar(4).Value

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try
    End Sub
    ''' <summary>
    ''' Runs SP_MAP_STATO_TAVOLI_CONCLUDI_PRENOTAZIONE for the given client code, company code and
    ''' account. Errors are shown and swallowed.
    ''' </summary>
    Private Sub Concludi_Prenotazione(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal numeroConto As Long)
        Dim conn As New SqlClient.SqlConnection
        Try
            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()

            Dim vPar(2) As SqlClient.SqlParameter
            vPar(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            vPar(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            vPar(2) = GestioneDB.GetPar__IN("@IDCONTO", numeroConto, SqlDbType.BigInt)

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_MAP_STATO_TAVOLI_CONCLUDI_PRENOTAZIONE", vPar)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try
    End Sub

    ''' <summary>
    ''' Merges the source table's account into the destination table. It works on table names
    ''' resolved from the two account ids. A call with the same id for both is ignored.
    ''' </summary>
    Private Sub UnisciTavolo_REMOTA(ByVal IDContoSorg As Long, ByVal IDContoDest As Long)
        Try
            If IDContoSorg = IDContoDest Then Exit Sub
            Dim nomeTavoloSorgente As String = Get_NumeroNomeTavoloByConto(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, IDContoSorg)
            Dim statoTavoloSorgente As Integer = 0

            Dim nposti1 As Integer = 0
            Dim nomeTavoloDestinazione As String = Get_NumeroNomeTavoloByConto(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, IDContoDest)
            Dim statoTavoloDestinazione As Integer = 0
            Dim nposti2 As Integer = 0


            ' Finds the state (column 5) and seat count (column 4) of each table by matching
            ' column 0 against the table names. Because of the ElseIf, a row that matches the
            ' source is never also taken as the destination.
            Dim dt_StatoPulsanti As DataTable = Get_DT_StatoPulsantiTouchTODAY(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper)
            For i As Integer = 0 To dt_StatoPulsanti.Rows.Count - 1
                If dt_StatoPulsanti.Rows(i).Item(0) = nomeTavoloSorgente Then
                    statoTavoloSorgente = dt_StatoPulsanti.Rows(i).Item(5)
                    nposti1 = dt_StatoPulsanti.Rows(i).Item(4)
                ElseIf dt_StatoPulsanti.Rows(i).Item(0) = nomeTavoloDestinazione Then
                    statoTavoloDestinazione = dt_StatoPulsanti.Rows(i).Item(5)
                    nposti2 = dt_StatoPulsanti.Rows(i).Item(4)
                End If
            Next

            ' State codes 0, 1, 4 and 5 merge without moving any rows. States 2 and 3 first move
            ' all rows. Any other state does nothing.
            Select Case statoTavoloSorgente
                Case 0, 1, 4, 5


                    ' Here a free destination stops the merge, so merging needs an occupied
                    ' destination table.
                    If Check_Tavolo_Libero(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, nomeTavoloDestinazione) Then Exit Sub

                    ' The tables already merged into the source are read before the source's
                    ' occupation is removed. This lets each of them be pointed at the destination
                    ' as well.
                    Dim dt_TavoliUniti_Sorgente As DataTable = GetDTContiUnitiSorgente(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, nomeTavoloSorgente)

                    CaricaDatiContoAttivo(IDContoSorg)
                    SetClienteGenerico(False, False)
                    CTRLREMOTO_CancellaConto()

                    Elimina_Occupazione(nomeTavoloSorgente)
                    MemorizzaUnioneTavoli(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, nomeTavoloSorgente, IDContoDest, nomeTavoloDestinazione)
                    ' Every table previously merged into the source is re-recorded against the
                    ' destination account and name, so the chains stay joined.
                    If dt_TavoliUniti_Sorgente.Rows.Count > 0 Then
                        For Each rw As DataRow In dt_TavoliUniti_Sorgente.Rows
                            MemorizzaUnioneTavoli(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, rw.Item("NUMEROTAVOLO_SORG"), IDContoDest, nomeTavoloDestinazione)
                        Next
                    End If

                    ' Without a row transfer, only the destination's own seats are kept. For
                    ' example, 4 source seats and 2 destination seats give 2.
                    SettaPostiOccupazione(nomeTavoloDestinazione, 0 + nposti2)
                Case 2, 3


                    If Check_Tavolo_Libero(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, nomeTavoloDestinazione) Then Exit Sub

                    '*** IL CONTO DELLA DEST DIVENTA OCCUPATO
                    RETRANSFERALLROWS(IDContoSorg, IDContoDest)

                    ' RETRANSFERALLROWS has run before this point. If it failed, its exception
                    ' stopped this method before the source account was cancelled.
                    Dim dt_TavoliUniti_Sorgente As DataTable = GetDTContiUnitiSorgente(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, nomeTavoloSorgente)

                    CaricaDatiContoAttivo(IDContoSorg)
                    SetClienteGenerico(False, False)
                    CTRLREMOTO_CancellaConto()

                    Elimina_Occupazione(nomeTavoloSorgente)
                    MemorizzaUnioneTavoli(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, nomeTavoloSorgente, IDContoDest, nomeTavoloDestinazione)
                    If dt_TavoliUniti_Sorgente.Rows.Count > 0 Then
                        For Each rw As DataRow In dt_TavoliUniti_Sorgente.Rows
                            MemorizzaUnioneTavoli(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, rw.Item("NUMEROTAVOLO_SORG"), IDContoDest, nomeTavoloDestinazione)
                        Next
                    End If

                    ' With rows moved, the seat counts add up. For example, 4 source seats and 2
                    ' destination seats give 6.
                    SettaPostiOccupazione(nomeTavoloDestinazione, nposti1 + nposti2)

                Case Else
                    Exit Sub
            End Select


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try


    End Sub

    ''' <summary>
    ''' Moves the source table's account to another table. It uses the same lookup of names, states
    ''' and seats as UnisciTavolo_REMOTA.
    ''' </summary>
    Private Sub SpostaTavolo_REMOTA(ByVal IDContoSorg As Long, ByVal IDContoDest As Long)
        Try
            If IDContoSorg = IDContoDest Then Exit Sub
            '** ottengo dati della sorgente e della destinazione
            Dim nomeTavoloSorgente As String = Get_NumeroNomeTavoloByConto(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, IDContoSorg)
            Dim statoTavoloSorgente As Integer = 0

            Dim nposti1 As Integer = 0
            Dim nomeTavoloDestinazione As String = Get_NumeroNomeTavoloByConto(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, IDContoDest)
            Dim statoTavoloDestinazione As Integer = 0
            Dim nposti2 As Integer = 0


            Dim dt_StatoPulsanti As DataTable = Get_DT_StatoPulsantiTouchTODAY(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper)
            For i As Integer = 0 To dt_StatoPulsanti.Rows.Count - 1
                If dt_StatoPulsanti.Rows(i).Item(0) = nomeTavoloSorgente Then
                    statoTavoloSorgente = dt_StatoPulsanti.Rows(i).Item(5)
                    nposti1 = dt_StatoPulsanti.Rows(i).Item(4)
                ElseIf dt_StatoPulsanti.Rows(i).Item(0) = nomeTavoloDestinazione Then
                    statoTavoloDestinazione = dt_StatoPulsanti.Rows(i).Item(5)
                    nposti2 = dt_StatoPulsanti.Rows(i).Item(4)
                End If
            Next

            Select Case statoTavoloSorgente
                ' States 0 and 4 are accepted but do nothing. States 1 and 5 move only the
                ' reservation or occupation record, passing False.
                Case 0, 4

                Case 1, 5

                    Sposta_Prenotazione_OccupazioneTODAY(nomeTavoloSorgente, nomeTavoloDestinazione, False)

                Case 2, 3
                    ' Unlike a merge, a move with rows needs the destination to be free. Otherwise
                    ' the move stops here.
                    If Not Check_Tavolo_Libero(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, nomeTavoloDestinazione) Then Exit Sub

                    '*** IL CONTO DELLA DEST DIVENTA OCCUPATO
                    CaricaDatiContoAttivo(IDContoDest)
                    SetClienteGenerico(False, False)
                    CTRLREMOTO_CancellaConto()

                    ' The destination account is cancelled before the rows arrive. The source
                    ' account is then loaded and cancelled once it is empty. In each case, the
                    ' account is loaded right before the cancel call, which takes no account id.
                    RETRANSFERALLROWS(IDContoSorg, IDContoDest)

                    CaricaDatiContoAttivo(IDContoSorg)
                    SetClienteGenerico(False, False)
                    CTRLREMOTO_CancellaConto()


                    ' Passes True to the reservation/occupation move after the rows have been
                    ' moved.
                    Sposta_Prenotazione_OccupazioneTODAY(nomeTavoloSorgente, nomeTavoloDestinazione, True)

                Case Else
                    Exit Sub
            End Select

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    Private Function Check_Tavolo_Libero(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal numeroTavolo As String) As Boolean
        Dim res As Boolean = False
        Dim conn As New SqlClient.SqlConnection
        Try

            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()

            Dim vPar(3) As SqlClient.SqlParameter
            vPar(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            vPar(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            vPar(2) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            vPar(3) = GestioneDB.GetPar_OUT("@OK", False, SqlDbType.Bit)

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_MAP_STATO_TAVOLI_CHECK_TAVOLO_LIBERO", vPar)

            If vPar(3).Value Then res = True

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try
        Return res
    End Function
    ''' <summary>
    ''' Unlike the other helpers here, this one has no Catch. The Finally block still releases the
    ''' connection when the procedure throws.
    ''' </summary>
    Private Sub RETRANSFERALLROWS(ByVal IDConto As Long, ByVal IDContoNew As Long)
        Dim conn As New SqlConnection
        Try



            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()

            Dim vPar(1) As SqlClient.SqlParameter
            vPar(0) = GestioneDB.GetPar__IN("@IDConto", IDConto, SqlDbType.BigInt)
            vPar(1) = GestioneDB.GetPar__IN("@IDContoNew", IDContoNew, SqlDbType.BigInt)

            ' All rows of IDConto move to IDContoNew in one procedure call. Errors are passed on,
            ' so callers stop before their next steps and show them.
            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_UPDATE_IDCONTO_RIGA_ALL", vPar)

        Finally
            GestioneDB.DestroyConnection(conn)
        End Try
    End Sub
    ''' <summary>
    ''' Removes the table's occupation through SP_MAP_STATO_TAVOLI_ELIMINA_OCCUPAZIONE. A failure is
    ''' shown and swallowed, so the merge that called it goes on to record the union.
    ''' </summary>
    Private Sub Elimina_Occupazione(ByVal nomeTavolo As String)
        Dim conn As New SqlClient.SqlConnection
        Try
            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            conn.Open()

            Dim vPar(0) As SqlClient.SqlParameter
            vPar(0) = GestioneDB.GetPar__IN("@NOMETAVOLO", nomeTavolo, SqlDbType.NVarChar, 50)

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_MAP_STATO_TAVOLI_ELIMINA_OCCUPAZIONE", vPar)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try
    End Sub
End Class
