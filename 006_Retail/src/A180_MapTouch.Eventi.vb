' Handles the buttons of a touch table-map control and keeps table bookings, occupations, merges
' and accounts in the Retail database through stored procedures and queries. Each database helper
' opens its own connection, sends one procedure or query, reports any exception in an error box
' instead of rethrowing it, and destroys the connection in Finally. The button handlers read the
' current selection from _CTRLTouch, call these helpers, and raise events so the host can open an
' account, print a pre-bill or close the map. The merge handler chains its steps through the
' _tavoloSorgente, _statoTavoloSorgente and _personeTavoloSorgente fields and through the
' _righeContoSpostate flag that RETRANSFERALLROWS sets.
Imports System.Data.SqlClient
Imports ElriTor
Partial Public Class A180_MapTouch
    Inherits System.Windows.Forms.UserControl

#Region "Eventi"
#End Region

    ''' <summary>
    ''' Reset to False at the start of RETRANSFERALLROWS and set to True only after its procedure
    ''' returns without an exception; the merge loop reads it straight after that call to decide
    ''' whether to go on with the current destination table.
    ''' </summary>
    Private _righeContoSpostate As Boolean = False

    'fuori catena 
    Private Sub Insert_Prenotazione(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal dataPrenotazione As DateTime, ByVal nomePrenotazione As String, ByVal codCliente As String, ByVal postiPrenotati As Byte, ByVal numeroTavolo As String, ByVal statoPrenotazione As Byte, ByVal dataApertura As DateTime, ByVal dataChiusura As DateTime)
        ' Saves one booking row through SP_MAP_STATO_TAVOLI_INSERT, with a new connection for this
        ' call alone; errors are shown to the user and not passed back, and the connection is
        ' destroyed in Finally on both paths.
        Dim DbConnection As New SqlConnection()

        Try
            DbConnection.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            DbConnection.Open()

            ' Pars(9) gives ten slots, indexes 0 to 9, one per procedure parameter; the last
            ' argument of GetPar__IN is a length for the text types and 0 for the date and number
            ' types.
            Dim Pars(9) As SqlParameter
            Pars(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            Pars(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            Pars(2) = GestioneDB.GetPar__IN("@DATAPRENOTAZIONE", dataPrenotazione, SqlDbType.SmallDateTime, 0)
            Pars(3) = GestioneDB.GetPar__IN("@NOMEPRENOTAZIONE", nomePrenotazione, SqlDbType.VarChar, 100)
            Pars(4) = GestioneDB.GetPar__IN("@CODCLIENTE", codCliente, SqlDbType.NChar, 16)
            Pars(5) = GestioneDB.GetPar__IN("@POSTIPRENOTATI", postiPrenotati, SqlDbType.TinyInt, 0)
            Pars(6) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            Pars(7) = GestioneDB.GetPar__IN("@STATOPRENOTAZIONE", statoPrenotazione, SqlDbType.TinyInt, 0)
            Pars(8) = GestioneDB.GetPar__IN("@DATAAPERTURA", dataApertura, SqlDbType.SmallDateTime, 0)
            Pars(9) = GestioneDB.GetPar__IN("@DATACHIUSURA", dataChiusura, SqlDbType.SmallDateTime, 0)
            ' A failure is shown to the user; _inserimentoRiuscito tells the caller whether the
            ' booking was saved.
            GestioneDB.EseguiSPInTransazione(DbConnection, Nothing, "SP_MAP_STATO_TAVOLI_INSERT", Pars, 0)
            _inserimentoRiuscito = True
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            ' chiusura e distruzione della connessione
            GestioneDB.DestroyConnection(DbConnection)
        End Try
    End Sub
    'fuori catena 
    Private Sub Sposta_Prenotazione_Occupazione(ByVal sorgente As String, ByVal destinazione As String, ByVal occupato As Boolean)
        ' Moves a booking or occupation from the table named in sorgente to the one named in
        ' destinazione; occupato goes in as a bit.
        Dim DbConnection As New SqlConnection()

        Try
            DbConnection.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            DbConnection.Open()

            Dim Pars(3) As SqlParameter
            Pars(0) = GestioneDB.GetPar__IN("@SORGENTE", sorgente, SqlDbType.NVarChar, 50)
            Pars(1) = GestioneDB.GetPar__IN("@DESTINAZIONE", destinazione, SqlDbType.NVarChar, 50)
            Pars(2) = GestioneDB.GetPar__IN("@OCCUPATO", occupato, SqlDbType.Bit, 0)
            ' The start date comes from the _prenotazioniDAL field, the same value that the
            ' bookings dialog receives, so the result depends on the date range the control holds
            ' at call time.
            Pars(3) = GestioneDB.GetPar__IN("@PRENOTAZIONI_DAL", _prenotazioniDAL, SqlDbType.SmallDateTime, 0)
            GestioneDB.EseguiSPInTransazione(DbConnection, Nothing, "SP_MAP_STATO_TAVOLI_SPOSTA_PRENOTAZIONE_OCCUPAZIONE", Pars, 0)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            ' chiusura e distruzione della connessione
            GestioneDB.DestroyConnection(DbConnection)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the booking tied to account numeroConto for the given client and company codes;
    ''' failures only produce an error box.
    ''' </summary>
    Private Sub Concludi_Prenotazione(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal numeroConto As Long)
        Dim DbConnection As New SqlConnection()

        Try
            DbConnection.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            DbConnection.Open()

            Dim Pars(2) As SqlParameter
            Pars(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            Pars(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            Pars(2) = GestioneDB.GetPar__IN("@IDCONTO", numeroConto, SqlDbType.BigInt, 0)
            GestioneDB.EseguiSPInTransazione(DbConnection, Nothing, "SP_MAP_STATO_TAVOLI_CONCLUDI_PRENOTAZIONE", Pars, 0)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            ' chiusura e distruzione della connessione
            GestioneDB.DestroyConnection(DbConnection)
        End Try
    End Sub

    ''' <summary>
    ''' Always asks the host for account 1 and then raises the close event, so the host receives the
    ''' account before the map closes.
    ''' </summary>
    Private Sub _pbp_T01_Click(sender As Object, e As EventArgs) Handles _pbp_T01.Click
        Try
            RaiseEvent MAPTOUCH_Seleziona_Conto(1)
            RaiseEvent MAPTOUCH_Chiudi()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the account of the selected table; states 2 and 3 are the ones treated as having an
    ''' open account, and with no table selected nothing happens.
    ''' </summary>
    Private Sub _pbp_T02_Click(sender As Object, e As EventArgs) Handles _pbp_T02.Click
        Try
            Dim statusTAV As Integer = 0
            Dim PSSelezionato As ElriTor.MapTouch.PULSANTE
            PSSelezionato = _CTRLTouch.GET_SELEZIONATO(statusTAV)
            If PSSelezionato.selezionato Then
                ' Both comparisons are evaluated because Or does not short-circuit, which has no
                ' side effect here.
                If PSSelezionato.statoTavolo = 3 Or PSSelezionato.statoTavolo = 2 Then
                    'cerco il conto
                    RaiseEvent MAPTOUCH_Seleziona_Conto(PSSelezionato.numeroConto)
                    RaiseEvent MAPTOUCH_Chiudi()
                Else
                    ' When _lblLED_OGGI is hidden only a notice is shown; when visible the user
                    ' may open the account at once.
                    If Not _lblLED_OGGI.Visible Then
                        VisualizzazioneMessaggi.MSG_INFO("Conto non aperto", True)
                    Else
                        If VisualizzazioneMessaggi.MSG_QUESTION("Conto non aperto, aprirlo?", True) Then
                            ' The S04 handler is called directly, so it receives Nothing for both
                            ' sender and e.
                            _pbp_S04_Click(Nothing, Nothing)
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the bookings dialog modally with the selected button (passed even when nothing is
    ''' selected), the shown group and the _prenotazioniDAL to _prenotazioniAL range.
    ''' </summary>
    Private Sub _pbp_T03_Click(sender As Object, e As EventArgs) Handles _pbp_T03.Click
        Try
            Dim statusTAV As Integer = 0
            Dim PSSelezionato As ElriTor.MapTouch.PULSANTE
            PSSelezionato = _CTRLTouch.GET_SELEZIONATO(statusTAV)
            SuspendLayout()
            Dim frmPrenotazioni As New A183_MapTouch_Prenotazioni(Me, Nothing, 0, 0, _gruppoVisualizzato, PSSelezionato, _prenotazioniDAL, _prenotazioniAL)
            frmPrenotazioni.ShowDialog(Me)
            ResumeLayout()

            ' Reloads the group's buttons after the dialog closes so that bookings changed inside
            ' it appear on the map.
            Call CaricaPulsantiGruppo(_gruppoVisualizzato)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Prints a pre-bill for the selected table; a selected table whose state is not 2 or 3 stops
    ''' here with a notice.
    ''' </summary>
    Private Sub _pbp_T04_Click(sender As Object, e As EventArgs) Handles _pbp_T04.Click
        Try
            Dim statusTAV As Integer = 0
            Dim PSSelezionato As ElriTor.MapTouch.PULSANTE
            PSSelezionato = _CTRLTouch.GET_SELEZIONATO(statusTAV)
            If PSSelezionato.selezionato Then
                If PSSelezionato.statoTavolo = 3 Or PSSelezionato.statoTavolo = 2 Then
                Else
                    VisualizzazioneMessaggi.MSG_INFO("Conto non aperto", True)
                    Exit Sub
                End If
            End If
            ' Reached also when no table is selected, using whatever account number the returned
            ' button holds; only numbers above 5000 go on, e.g. 4999 is ignored and 5001 is
            ' checked.
            If PSSelezionato.numeroConto > 5000 Then
                If StampaProspettoPossibile(PSSelezionato.numeroConto) Then
                    'Se riesco a ricavare l'IDConto stamo un prospetto !
                    Me.MemorizzaStampaPrecontoAvvenuta(PSSelezionato.numeroConto)
                    RaiseEvent MAPTOUCH_Stampa_preconto(PSSelezionato.numeroConto)
                End If
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Only flips the flag; nothing is redrawn or reloaded by this handler.
    ''' </summary>
    Private Sub _pbp_T05_Click(sender As Object, e As EventArgs) Handles _pbp_T05.Click
        Try
            _modalitaTotaleConti = Not _modalitaTotaleConti
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Merges tables in two presses: the first turns on multi-selection and asks for the tables,
    ''' the second, with multi-selection already on, merges the selected ones.
    ''' </summary>
    Private Sub _pbp_T06_Click(sender As Object, e As EventArgs) Handles _pbp_T06.Click
        Try
            If Not _CTRLTouch.SELEZIONE_MULTIPLA_TRG Then
                Multiselezione(True)
                VisualizzazioneMessaggi.MSG_INFO("Selezionare i tavoli da accorpare", True)
                Exit Sub
            End If

            Dim Pulsanti() As ElriTor.MapTouch.PULSANTE
            Dim Tavoli As Integer = 0
            'controlliamo l tavolo sorgente e il primo tavolo con un rigo nella lista
            Pulsanti = _CTRLTouch.GET_SELEZIONATI(Tavoli)
            ' Tavoli holds the number of selected buttons; fewer than two gives a notice and no
            ' change.
            Select Case Tavoli
                Case 0, 1
                    VisualizzazioneMessaggi.MSG_INFO("Selezionare almeno due tavoli", True)
                Case Else

                    '   primo tavolo di origine
                    _tavoloSorgente = Pulsanti(0).label2
                    ' The first selected button is the starting source of the chain.
                    _statoTavoloSorgente = Pulsanti(0).statoTavolo
                    _personeTavoloSorgente = Pulsanti(0).postiOccupati

                    Dim occupazioneSorgente As Boolean = False
                    ' States 0, 1, 4 and 5 count as not occupied, so no account rows are moved and
                    ' the seats carried over are zero; states 2 and 3 count as occupied. Any other
                    ' state keeps the previous values.
                    Select Case _statoTavoloSorgente
                        Case 0, 1, 4, 5
                            occupazioneSorgente = False
                            _personeTavoloSorgente = 0
                        Case 2, 3
                            occupazioneSorgente = True
                    End Select

                    ' Starts at index 1 because index 0 is the first source; each destination in
                    ' turn becomes the source for the next one.
                    For i As Integer = 1 To Tavoli - 1

                        Dim tavoloDestinazione = Pulsanti(i).label2

                        ' A free destination is skipped and the source stays the same, so the next
                        ' selected table is merged with that same source.
                        If Check_Tavolo_Libero(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper(), tavoloDestinazione) Then
                            VisualizzazioneMessaggi.MSG_INFO("Il tavolo " + tavoloDestinazione + " non risulta ancora occupato", True)
                            Continue For
                        Else
                            '   bisogna verificare se il tavolo sorgente resterà libero anche dopo poichè le persone verranno accorpate
                            Dim numeroContoSorgente As Long = Get_NumeroContoByNomeTavolo(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper(), _tavoloSorgente)
                            Dim numeroContoDestinazione As Long = Get_NumeroContoByNomeTavolo(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper(), tavoloDestinazione)

                            ' For an occupied source all rows of its account move to the
                            ' destination's account; if that move failed the flag stays False and
                            ' the destination is skipped, leaving the source untouched.
                            If occupazioneSorgente Then RETRANSFERALLROWS(numeroContoSorgente, numeroContoDestinazione)
                            If occupazioneSorgente AndAlso Not _righeContoSpostate Then Continue For
                            ' Tables already merged into the source are read before the source is
                            ' reset and its occupation deleted, so they can be recorded again
                            ' against the new destination.
                            Dim dtTAVUNITI As DataTable = GetDTContiUnitiSorgente(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper(), _tavoloSorgente)
                            '   svuoto il tavolo sorgente
                            GeneraEvento_MAPTOUCH_Reset_Conto(_tavoloSorgente)
                            Elimina_Occupazione(_tavoloSorgente)
                            'memorizzo l'operazione
                            MemorizzaUnioneTavoli(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper(), _tavoloSorgente, numeroContoDestinazione, tavoloDestinazione)
                            If dtTAVUNITI.Rows.Count > 0 Then
                                For Each dr As DataRow In dtTAVUNITI.Rows
                                    MemorizzaUnioneTavoli(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper(), dr("NUMEROTAVOLO_SORG"), numeroContoDestinazione, tavoloDestinazione)
                                Next
                            End If
                            '   sommo le persone del tavolo sorgente + quelle del tavolo destinazione e carico il tavolo destinazione
                            SettaPostiOccupazione(tavoloDestinazione, _personeTavoloSorgente + Pulsanti(i).postiOccupati)
                            '   la sorgente diventa il tavolo appena confluito
                            '   in questo modo si crea una catena di accorpamenti 
                            'Esempio: Tav 2 + Tav 3 = Tav 5 + Tav 8 = Tav 9 + Tav 15 = 36 posti
                            _tavoloSorgente = Pulsanti(i).label2
                            ' The new source's state comes from the button data read before the
                            ' loop, not re-read after the merge; a state of 0, 1, 4 or 5 sets the
                            ' carried seats back to 0.
                            _statoTavoloSorgente = Pulsanti(i).statoTavolo
                            ' The seat count is the total just saved for this table.
                            _personeTavoloSorgente = _personeTavoloSorgente + Pulsanti(i).postiOccupati
                            Select Case _statoTavoloSorgente
                                Case 0, 1, 4, 5
                                    occupazioneSorgente = False
                                    _personeTavoloSorgente = 0
                                Case 2, 3
                                    occupazioneSorgente = True
                            End Select
                        End If
                    Next
                    ' Called with Nothing for sender and e once the whole chain is done, whatever
                    ' number of destinations were skipped.
                    RESET_SORGENTE(Nothing, Nothing)
            End Select
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Moves every row of account IDConto to IDContoNew through SP_UPDATE_IDCONTO_RIGA_ALL.
    ''' </summary>
    Private Sub RETRANSFERALLROWS(IDConto As Long, IDContoNew As Long)
        Dim DbConnection As New SqlConnection()
        ' Cleared first so that a True left by an earlier destination cannot make a failed move
        ' look successful to the merge loop.
        _righeContoSpostate = False

        Try
            DbConnection.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            DbConnection.Open()

            Dim Pars(1) As SqlParameter
            Pars(0) = GestioneDB.GetPar__IN("@IDConto", IDConto, SqlDbType.BigInt, 0)
            Pars(1) = GestioneDB.GetPar__IN("@IDContoNew", IDContoNew, SqlDbType.BigInt, 0)
            GestioneDB.EseguiSPInTransazione(DbConnection, Nothing, "SP_UPDATE_IDCONTO_RIGA_ALL", Pars, 0)
            _righeContoSpostate = True

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(DbConnection)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the occupation of the named table through SP_MAP_STATO_TAVOLI_ELIMINA_OCCUPAZIONE;
    ''' errors are only shown.
    ''' </summary>
    Private Sub Elimina_Occupazione(ByVal nomeTavolo As String)
        Dim DbConnection As New SqlConnection()

        Try
            DbConnection.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            DbConnection.Open()

            Dim Pars(0) As SqlParameter
            Pars(0) = GestioneDB.GetPar__IN("@NOMETAVOLO", nomeTavolo, SqlDbType.NVarChar, 50)
            GestioneDB.EseguiSPInTransazione(DbConnection, Nothing, "SP_MAP_STATO_TAVOLI_ELIMINA_OCCUPAZIONE", Pars, 0)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            ' chiusura e distruzione della connessione
            GestioneDB.DestroyConnection(DbConnection)
        End Try
    End Sub

    Private Function GetDTContiUnitiSorgente(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal numeroTavolo As String) As DataTable
        Dim TabellaRisultato As New DataTable("RESULT")
        Dim myConnection As New SqlConnection()
        Try
            ' recupero della stringa di connessione

            myConnection.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            myConnection.Open()

            Dim Pars(2) As SqlParameter
            Pars(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            Pars(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            Pars(2) = GestioneDB.GetPar__IN("@NUMEROTAVOLO_DEST", numeroTavolo, SqlDbType.NVarChar, 50)

            GestioneDB.FillDataTableBySPInTransazione(myConnection, Nothing, "SP_MAP_TAVOLI_UNITI_SELECT", Pars, TabellaRisultato)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            ' chiusura e distruzione della connessione
            GestioneDB.DestroyConnection(myConnection)
        End Try
        ' On an error the table named RESULT comes back empty, so the caller's Rows.Count check
        ' sees zero and records nothing extra.
        Return TabellaRisultato
    End Function

    ''' <summary>
    ''' Writes one merge row linking a source table to a destination table and the destination's
    ''' account number.
    ''' </summary>
    Private Sub MemorizzaUnioneTavoli(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal numeroTavoloSorgente As String, ByVal numeroContoDestinazione As Long, ByVal numeroTavoloDestinazione As String)
        Dim DbConnection As New SqlConnection()

        Try
            DbConnection.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            DbConnection.Open()

            Dim Pars(4) As SqlParameter
            Pars(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            Pars(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            Pars(2) = GestioneDB.GetPar__IN("@NUMEROTAVOLO_SORG", numeroTavoloSorgente, SqlDbType.NVarChar, 50)
            Pars(3) = GestioneDB.GetPar__IN("@NUMEROCONTO_DEST", numeroContoDestinazione, SqlDbType.BigInt, 0)
            Pars(4) = GestioneDB.GetPar__IN("@NUMEROTAVOLO_DEST", numeroTavoloDestinazione, SqlDbType.NVarChar, 50)
            GestioneDB.EseguiSPInTransazione(DbConnection, Nothing, "SP_MAP_TAVOLI_UNITI_INSERT", Pars, 0)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            ' chiusura e distruzione della connessione
            GestioneDB.DestroyConnection(DbConnection)
        End Try
    End Sub

    ''' <summary>
    ''' True only when VerificaContoAperto finds the account; any exception leaves the result False.
    ''' </summary>
    Private Function StampaProspettoPossibile(ID As Long) As Boolean
        Dim Res As Boolean = False
        Try
            If VerificaContoAperto(ID) Then
                Res = True
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
        Return Res
    End Function


    ''' <summary>
    ''' True when CONTISCONTRINO has a row with both this account id and the workstation code built
    ''' from it; no row or an error gives False.
    ''' </summary>
    Private Function VerificaContoAperto(ByVal ID As Long) As Boolean
        Dim myConnection As New SqlConnection()
        Dim Res As Boolean = False
        'scrivo i dati
        Dim myCMD1 As SqlCommand = Nothing
        Dim myReader1 As SqlDataReader
        Dim Postazione As String

        Try
            If IsNothing(myConnection) Then myConnection = New SqlConnection()
            myConnection.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            myConnection.Open()
            myCMD1 = myConnection.CreateCommand

            ' The code is COMM followed by the id padded to six digits, e.g. 5123 gives
            ' COMM005123; an id of 1234567 keeps all seven digits.
            Postazione = "COMM" & Format(ID, "000000")
            With myCMD1
                .CommandText = "SELECT IDCONTO FROM CONTISCONTRINO WHERE CODPOSTAZIONE = @CODPOSTAZIONE AND IDCONTO = @IDCONTO;"
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("@CODPOSTAZIONE", Postazione)
                .Parameters.AddWithValue("@IDCONTO", ID)
            End With
            myReader1 = myCMD1.ExecuteReader()
            ' Any returned row sets the result, so one or more matches give True and none gives
            ' False.
            While myReader1.Read
                Res = True
            End While
            myReader1.Close()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(myConnection)
        End Try

        Return Res
    End Function

    ''' <summary>
    ''' Same check as VerificaContoAperto but against PRECONTIEMESSI_CONTI on its ID column: True
    ''' when a pre-bill row exists for this id and its COMM workstation code.
    ''' </summary>
    Private Function VerificaPrecontoGiaStampato(ByVal ID As Long) As Boolean
        Dim myConnection As New SqlConnection()
        Dim Res As Boolean = False
        'scrivo i dati
        Dim myCMD1 As SqlCommand = Nothing
        Dim myReader1 As SqlDataReader
        Dim Postazione As String

        Try
            If IsNothing(myConnection) Then myConnection = New SqlConnection()
            myConnection.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            myConnection.Open()
            myCMD1 = myConnection.CreateCommand

            ' Built the same way as in VerificaContoAperto, e.g. 5123 gives COMM005123.
            Postazione = "COMM" & Format(ID, "000000")
            With myCMD1
                .CommandText = "SELECT ID FROM PRECONTIEMESSI_CONTI WHERE CODPOSTAZIONE = @CODPOSTAZIONE AND ID = @ID;"
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("@CODPOSTAZIONE", Postazione)
                .Parameters.AddWithValue("@ID", ID)
            End With
            myReader1 = myCMD1.ExecuteReader()
            While myReader1.Read
                Res = True
            End While
            myReader1.Close()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(myConnection)
        End Try

        Return Res
    End Function


End Class
