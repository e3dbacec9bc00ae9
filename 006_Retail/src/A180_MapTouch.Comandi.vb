' Touch commands for the table map: each button handler reads the table selected in _CTRLTouch
' through GET_SELEZIONATO and branches on its statoTavolo. The outcome is booking, occupancy,
' cover-count or table-move helpers, plus events that select or reset the account, the customer or
' the receipt covers in the parent form. Moving a table takes two presses of _pbp_S05, and the
' source table is kept between them in _tavoloSorgente and _statoTavoloSorgente. RESET_SORGENTE
' clears that state on every other command button. The numeric keypad hands its result back
' through _bufferTastierino and _bufferAnnulloTastierino, which are read only after its modal
' dialog closes.
Imports System.Data.SqlClient
Imports ElriTor
Partial Public Class A180_MapTouch
    Inherits System.Windows.Forms.UserControl

#Region " Metodi e funzioni locali "


#Region " Gestione Postazione Preconti "

    '-----------------------------------------------------------
    ' FUNZIONE CHE AGGIORNA LA TABELLA PRECONTIEMESSI_CONTI
    ' INDICANDO LA POSTAZIONE SE E` AVVENUTA LA STAMPA DEL PRECONTO
    '-----------------------------------------------------------
    Private Sub MemorizzaStampaPrecontoAvvenuta(ByVal ID As Long)
        ' The connection is always released in the Finally block, even when Open or the command
        ' fails; errors are only reported to the user, never rethrown.
        Dim _CNBelveVik As New SqlConnection
        Dim _CMDRetr As SqlClient.SqlCommand = Nothing
        Try
            'connessione e transazione
            If IsNothing(_CNBelveVik) Then _CNBelveVik = New SqlConnection
            _CNBelveVik.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.ElectronicJournal)
            _CNBelveVik.Open()
            _CMDRetr = _CNBelveVik.CreateCommand

            ' The station code is "COMM" plus the ID padded to six digits, e.g. ID 42 gives
            ' "COMM000042"; longer IDs are not cut, so 1234567 gives "COMM1234567".
            Dim Postazione As String = "COMM" & Format(ID, "000000")

            With CType(_CMDRetr, System.Data.SqlClient.SqlCommand)
                ' The DELETE and the INSERT go in one batch and run in one ExecuteNonQuery, so
                ' calling this again for the same ID leaves one row with flag 1 rather than adding
                ' another.
                .CommandText = "DELETE PRECONTIEMESSI_CONTI " & _
                               "WHERE ID = @ID AND CODPOSTAZIONE = @CODPOSTAZIONE;"

                ' The INSERT has no column list, so the values are matched to the table's columns
                ' by position: ID, station code, then the constant 1.
                .CommandText &= "INSERT INTO PRECONTIEMESSI_CONTI VALUES(@ID, @CODPOSTAZIONE, 1);"

                .Parameters.AddWithValue("@ID", ID)
                .Parameters.AddWithValue("@CODPOSTAZIONE", Postazione)

                .CommandType = CommandType.Text
            End With
            _CMDRetr.ExecuteNonQuery()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(_CNBelveVik)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Modifica MODALITAFUNZIONAMENTO se al click viene modificata la striscia 
    ''' ON OFF in 2 clic
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _pbp_T07_Check_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_T07_Check.Click
        Try
            ' The mode simply follows the check state at the moment of the click.
            MODALITAFUNZIONAMENTO = _pbp_T07_Check.Checked
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _pbp_S01_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_S01.Click
        Try
            Dim codcli As String
            ' Bookings can only be turned into an occupied table on today's date; DATA_ATTUALE is
            ' what the day buttons and date selector move.
            If Not Me.DATA_ATTUALE = DateTime.Now.Date Then
                VisualizzazioneMessaggi.MSG_INFO("La prenotazione non è per oggi", True)
                Exit Sub
            End If

            Dim index As Integer = 0
            Dim source As ElriTor.MapTouch.PULSANTE = _CTRLTouch.GET_SELEZIONATO(index)
            If Not source.selezionato Then
                VisualizzazioneMessaggi.MSG_INFO("Selezionare un tavolo", True)
                Exit Sub
            End If

            ' State 0 and states 2 or 3 are refused, and state 4 is accepted only with a positive
            ' clockNumber; states 1, 5 and any other value go on to occupy the table.
            If source.statoTavolo = 0 Then
                VisualizzazioneMessaggi.MSG_INFO("Nessuna prenotazione per questo tavolo", True)
                Exit Sub
            ElseIf source.statoTavolo = 2 Or _
                   source.statoTavolo = 3 Then
                VisualizzazioneMessaggi.MSG_INFO("Il tavolo è occupato", True)
                Exit Sub
            ElseIf source.statoTavolo = 4 Then
                If source.clockNumber <= 0 Then
                    VisualizzazioneMessaggi.MSG_INFO("Nessuna prenotazione per questo tavolo", True)
                    Exit Sub
                End If
            End If

            ' The occupation is done first, and its customer code is used only at the end, after
            ' the account has been reset and the covers written to the receipt.
            codcli = OccupaConPrimaPrenotazione(source.label2)
            'reset prenotazione , vale sia per il primo commensale che per quelli in coda.
            Me.GeneraEvento_MAPTOUCH_Reset_Conto(source.label2)
            ImpostaCopertiSuScontrino(source.postiOccupati)
            ' A blank customer code means no customer event is raised; the table is still
            ' occupied.
            If codcli.Trim <> "" Then
                Me.GeneraEvento_MAPTOUCH_Seleziona_Cliente(codcli)
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _pbp_S02_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_S02.Click
        Try
            Dim index As Integer = 0
            Dim source As ElriTor.MapTouch.PULSANTE = _CTRLTouch.GET_SELEZIONATO(index)

            If Not source.selezionato Then
                VisualizzazioneMessaggi.MSG_INFO("Selezionare un tavolo", True)
                Exit Sub
            End If

            ' States 0 and 2 are ignored silently, and any state without a Case does nothing at
            ' all.
            Select Case source.statoTavolo
                Case 0
                    Exit Sub
                Case 2
                    Exit Sub
                Case 1, 5
                    IncrementaPostiPrimaPrenotazione(source.label2)
                Case 3
                    RaiseEvent MAPTOUCH_Seleziona_Conto(source.numeroConto)
                    ' For an occupied table the account is selected first, so the new cover count
                    ' reaches its receipt: 4 occupied seats become 5 covers.
                    ImpostaCopertiSuScontrino(source.postiOccupati + 1)
                    IncrementaPostiOccupazione(source.label2)
                Case 4
                    If source.clockNumber > 0 Then
                        IncrementaPostiPrimaPrenotazione(source.label2)
                    Else
                        VisualizzazioneMessaggi.MSG_INFO("Nessuna prenotazione per questo tavolo", True)
                        Exit Sub
                    End If
            End Select
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _pbp_S03_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_S03.Click
        Try
            Dim index As Integer = 0
            Dim source As ElriTor.MapTouch.PULSANTE = _CTRLTouch.GET_SELEZIONATO(index)

            If Not source.selezionato Then
                VisualizzazioneMessaggi.MSG_INFO("Selezionare un tavolo", True)
                Exit Sub
            End If

            Select Case source.statoTavolo
                Case 0
                    Exit Sub
                Case 2
                    Exit Sub
                Case 1, 5
                    DecrementaPostiPrimaPrenotazione(source.label2)
                Case 3
                    ' With one seat left the receipt is not touched, but
                    ' DecrementaPostiOccupazione is still called. With 3 seats the receipt is set
                    ' to 2.
                    If source.postiOccupati > 1 Then
                        RaiseEvent MAPTOUCH_Seleziona_Conto(source.numeroConto)
                        ImpostaCopertiSuScontrino(source.postiOccupati - 1)
                    End If
                    DecrementaPostiOccupazione(source.label2)

                Case 4
                    If source.clockNumber > 0 Then
                        DecrementaPostiPrimaPrenotazione(source.label2)
                    Else
                        VisualizzazioneMessaggi.MSG_INFO("Nessuna prenotazione per questo tavolo", True)
                        Exit Sub
                    End If
            End Select
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

#Region " Gestione TASTIERINO NUMERICO PERSONE "

    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            ' Runs while the modal keypad is open; _pbp_S04_Click reads the stored value once
            ' ShowDialog returns.
            _bufferTastierino = valore
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            ' Marks the entry as cancelled so that _pbp_S04_Click skips the insert; the flag is
            ' reset before every keypad opening.
            _bufferAnnulloTastierino = True
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


#End Region

    Private Sub _pbp_S04_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_S04.Click
        Try

            If Not Me.DATA_ATTUALE = DateTime.Now.Date Then
                VisualizzazioneMessaggi.MSG_INFO("Impossibile occupare un tavolo in un giorno diverso da oggi", True)
                Exit Sub
            End If

            Dim index As Integer = 0
            Dim source As ElriTor.MapTouch.PULSANTE = _CTRLTouch.GET_SELEZIONATO(index)

            If Not source.selezionato Then
                VisualizzazioneMessaggi.MSG_INFO("Selezionare un tavolo", True)
                Exit Sub
            End If

            'CONTROLLO FINALE SULL'ASSENZA DI UNA PRENOTAZIONE
            Dim mySegno As String = ElriTor.AppParameters.Azienda.ToUpper
            Dim myradice As String = ElriTor.AppParameters.Radice.ToUpper
            Dim myTavolo As String = source.label2
            Dim bLibero As Boolean

            ' The map state may be stale, so the database is asked directly whether the table is
            ' free before the keypad is shown.
            bLibero = Check_Tavolo_Libero(myradice, mySegno, myTavolo)
            If bLibero = False Then
                ' State 2 exits without a message, state 3 is reported as occupied, and any other
                ' state with a busy table is treated as left open from an earlier day.
                Select Case source.statoTavolo
                    Case 2
                        Exit Sub
                    Case 3
                        VisualizzazioneMessaggi.MSG_INFO("Il tavolo risulta già occupato", True)
                        Exit Sub
                    Case Else
                        VisualizzazioneMessaggi.MSG_INFO("Il tavolo è rimasto aperto da un giorno precedente, controllare prenotazioni...", True)
                        Exit Sub
                End Select
            End If

            ' Both buffers are reset before the dialog, so a value or a cancel from an earlier
            ' keypad cannot leak into this one.
            _bufferTastierino = 0
            _bufferAnnulloTastierino = False
            _tastNum = New TastierinoNumericoNEW(Me.ParentForm, "Numero persone", 4, , , , 0)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing
            If Not _bufferAnnulloTastierino Then
                ' Confirming 0 still seats one person. CByte rounds fractions half to even (2.5
                ' gives 2), and a value above 255 raises an overflow that the Catch reports.
                If _bufferTastierino = 0 Then _bufferTastierino = 1
                InserimentoDiretto(source.label2, CByte(_bufferTastierino))
                ' The account is selected and the map closed only when the booking was really
                ' written.
                If Not _inserimentoRiuscito Then Exit Sub
                RaiseEvent MAPTOUCH_Seleziona_Conto(source.numeroConto)
                RaiseEvent MAPTOUCH_Chiudi()
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' InserimentoDiretto sets this to False on entry and reads it after Insert_Prenotazione
    ''' returns; while it stays False, both InserimentoDiretto and _pbp_S04_Click stop before
    ''' touching the account.
    ''' </summary>
    Private _inserimentoRiuscito As Boolean

    Private Sub InserimentoDiretto(ByVal nomeTavolo As String, ByVal numeroPersone As Byte)
        ' Cleared before the Try, so an exception or an early exit below leaves it False.
        _inserimentoRiuscito = False
        Try

            Dim ArrivoTheoretic As Integer = 2
            'aggiunge una prenotazione da ora con numero persone e nome tavolo

            'CONTROLLO FINALE DI DISPONIBILITA' DI UNA PRENOTAZIONE PRIMA DI INSERIRLA
            Dim mySegno As String = ElriTor.AppParameters.Azienda.ToUpper
            Dim myradice As String = ElriTor.AppParameters.Radice.ToUpper
            Dim myTavolo As String = nomeTavolo
            Dim bLibero As Boolean

            ' Checked again because time passes while the keypad is open, and another station may
            ' have taken the table meanwhile.
            bLibero = Check_Tavolo_Libero(myradice, mySegno, myTavolo)
            If bLibero = False Then
                VisualizzazioneMessaggi.MSG_INFO("Il tavolo risulta già occupato", True)
                Exit Sub
            End If
            ' A walk-in is stored as a booking starting now, with a generic customer name, the
            ' requested people count and arrival code 2.
            Insert_Prenotazione(myradice, mySegno, Now, "CLIENTE GENERICO", "", numeroPersone, nomeTavolo, CByte(ArrivoTheoretic), Now, Now)
            If Not _inserimentoRiuscito Then Exit Sub
            ' The account reset and the cover count only follow a successful insert.
            GeneraEvento_MAPTOUCH_Reset_Conto(nomeTavolo)
            ImpostaCopertiSuScontrino(numeroPersone)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

#End Region

#Region " Gestione Spostamento "

    Private Sub _pbp_S05_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_S05.Click
        Try
            'PRIMO AZIONAMENTO PER INDIVIDUARE IL TAVOLO SORGENTE 
            'RICORDARE DI FARE IL RESET UNA VOLTA COMPLETATA L'OPERAZIONE
            'INDIPENDENTEMENTE DALL'ESITO                  'LEGGO IL TAVOLO CLICCATO
            'DISCRIMINO PER STATO PRENOTAZIONI
            If _tavoloSorgente = "" Then
                Dim index As Integer = 0
                Dim source As ElriTor.MapTouch.PULSANTE = _CTRLTouch.GET_SELEZIONATO(index)
                'VERIFICO CHE SIA STATO SELEZIONATO
                If Not source.selezionato Then
                    VisualizzazioneMessaggi.MSG_INFO("Selezionare il tavolo da spostare", True)
                    Exit Sub
                End If
                'VERIFICO CHE ABBIA UNA PRENOTAZIONE IN CORSO E LA ELABORO
                Select Case source.statoTavolo
                    ' States 0 and 4 have nothing to move, so no source is stored and the next
                    ' press starts over.
                    Case 0, 4
                        VisualizzazioneMessaggi.MSG_INFO("Tavolo vuoto", True)
                        Exit Sub
                End Select
                'memorizzo lo stato prenotazioni del tavolo sorgente
                _tavoloSorgente = source.label2
                _statoTavoloSorgente = source.statoTavolo
                _personeTavoloSorgente = source.postiOccupati
                VisualizzazioneMessaggi.MSG_INFO("Selezionare il tavolo di destinazione", True)
                Exit Sub
            End If

            'SECONDO AZIONAMENTO PER INDIVIDUARE IL TAVOLO DESTINAZIONE
            Dim tVuoto As Integer = 0
            Dim target As ElriTor.MapTouch.PULSANTE = _CTRLTouch.GET_SELEZIONATO(tVuoto)
            ' Without a selected destination the source stays stored, so the user can pick a table
            ' and press again.
            If Not target.selezionato Then
                VisualizzazioneMessaggi.MSG_INFO("Selezionare il tavolo di destinazione", True)
                Exit Sub
            End If
            'LEGGO NOME TAVOLO DESTINAZIONE
            Dim tavoloDestinazione As String = target.label2

            ' States 1 and 5 move only the booking. States 2 and 3 also move the account rows, and
            ' for them the destination must be free in the database.
            Select Case _statoTavoloSorgente

                Case 1, 5
                    If VisualizzazioneMessaggi.MSG_QUESTION("Spostare la prenotazione del tavolo " & _tavoloSorgente & " al tavolo " & tavoloDestinazione & "?", True) Then
                        Sposta_Prenotazione_Occupazione(_tavoloSorgente, tavoloDestinazione, False)
                    End If

                Case 2, 3
                    ' The destination is refused while the source is kept, so another destination
                    ' can be tried without choosing the source again.
                    If Not Check_Tavolo_Libero(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, tavoloDestinazione) Then
                        VisualizzazioneMessaggi.MSG_INFO("Il tavolo risulta già occupato", True)
                        Exit Sub
                    End If
                    If VisualizzazioneMessaggi.MSG_QUESTION("Spostare il tavolo " & _tavoloSorgente & " al tavolo " & tavoloDestinazione & "?", True) Then
                        ' The destination account is reset before the rows arrive, so only the
                        ' source rows end up on it.
                        GeneraEvento_MAPTOUCH_Reset_Conto(tavoloDestinazione)
                        ' Both account numbers are read before Sposta_Prenotazione_Occupazione, so
                        ' they still describe the tables as they were before the move.
                        Dim contoSorgente As Long = Get_NumeroContoByNomeTavolo(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, _tavoloSorgente)
                        Dim contoDestinazione As Long = Get_NumeroContoByNomeTavolo(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, tavoloDestinazione)
                        RETRANSFERALLROWS(contoSorgente, contoDestinazione)
                        ' The source account is reset after its rows have been transferred, and
                        ' only then is the occupancy itself moved.
                        GeneraEvento_MAPTOUCH_Reset_Conto(_tavoloSorgente)
                        Sposta_Prenotazione_Occupazione(_tavoloSorgente, tavoloDestinazione, True)
                    End If

            End Select

            ' Reached after a completed or a declined move, or a stored state with no matching
            ' Case; an exception skips it and keeps the source.
            RESET_SORGENTE(Nothing, Nothing)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

#End Region

#Region " Gestione stampa preconto "

    Private Sub _pbp_S06_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_S06.Click
        Try
            ' This button only asks the host to start a login by raising an event.
            RaiseEvent MAPTOUCH_Richiesta_Login()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

#End Region

    Private Sub RESET_SORGENTE(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_T01.Click, _pbp_T02.Click, _pbp_T03.Click, _pbp_T04.Click, _pbp_T05.Click, _
                                                                                            _pbp_S01.Click, _pbp_S02.Click, _pbp_S03.Click, _pbp_S04.Click, _pbp_S06.Click, _
                                                                                            _pbp_T07.Click, _pbp_T08.Click, _pbp_T09.Click, _pbp_T07_Check.Click
        Try
            ' This handler runs on every listed button but not on _pbp_S05, so only the move
            ' button keeps a pending source between presses.
            If _CTRLTouch.SELEZIONE_MULTIPLA_TRG Then Multiselezione(False)
            _tavoloSorgente = ""
            _statoTavoloSorgente = 0
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Public Sub GeneraEvento_MAPTOUCH_Reset_Conto(ByVal nomeTavolo As String)
        Dim numeroConto As Long
        Try
            numeroConto = Get_NumeroContoByNomeTavolo(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, nomeTavolo)
            ' The event is raised only when the table's account number is above 5000; 5000 or
            ' less, for example a table with no account, raises nothing.
            If numeroConto > 5000 Then
                RaiseEvent MAPTOUCH_Reset_Conto(numeroConto)
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Public Sub ImpostaCopertiSuScontrino(ByVal numeroCoperti As Integer)
        Try
            ' Needs the parent to be an A010_Principale. Any other parent makes the cast fail, and
            ' a missing parent makes the call fail; the Catch reports either case.
            CType(Me.Parent, A010_Principale).SCONTRINO_ImpostaCoperti(numeroCoperti)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Public Sub GeneraEvento_MAPTOUCH_Seleziona_Cliente(ByVal codiceCliente As String)
        Try
            RaiseEvent MAPTOUCH_Seleziona_Cliente(codiceCliente)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _pbp_T08_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_T08.DoubleClick, _pbp_T08.Click
        Try
            ' Handles both Click and DoubleClick, and each event that fires moves the date back
            ' one day.
            Me.DATA_ATTUALE = Me.DATA_ATTUALE.AddDays(-1)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _pbp_T09_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_T09.DoubleClick, _pbp_T09.Click
        Try
            ' Handles both Click and DoubleClick, and each event that fires moves the date forward
            ' one day.
            Me.DATA_ATTUALE = Me.DATA_ATTUALE.AddDays(1)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _lblData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblData.Click, _lblLED_OGGI.Click
        Dim selettoreData As V025_CommonDataSelector
        Try
            ' The selector gets this control and the current DATA_ATTUALE; no result is read back
            ' here once the modal dialog closes.
            selettoreData = New V025_CommonDataSelector(Me, Nothing, 0, 0, DATA_ATTUALE)
            selettoreData.ShowDialog(Me)
            selettoreData.Dispose()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


End Class
