' Implements the menu, bill-reset and change-panel behaviour of the receipt control. It also
' records cancelled rows and fills the article grid. Most database methods open their own
' SqlConnection, run one stored procedure and close the connection in Finally. Each one reports
' its own exceptions through MSG_ERR, so a caller carries on even when a step fails. The remote
' entry points (CTRLREMOTO_*) work in a fixed order: remove the loyalty customer, change the bill
' through the private helpers, then reload the bill with FillConto and return focus. All of them
' act on the active bill identified by _idCA.
Imports ElriTor
Imports ElriTor.GestioneErrori
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.VisualizzazioneMessaggi
Imports System.Data.SqlClient

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

#Region "Gestione Scontrino - Variabili"

#End Region

#Region "Gestione Menu - Metodi Pubblici"
    ''' <summary>
    ''' Registra l'annullamento di una riga di tipo articolo/menu nei passaggi degli operatori indicando il codice della stessa
    ''' </summary>
    Private Sub WriteInSontriniOperatori(ByVal articoloToDelete As Long)
        ' Passes the row code to SP_UPDATE_PASSAGGI_OPERATORI_PRODOTTI_ANNULLATI as @idriga; no
        ' operator or station is sent, so the procedure receives only the row identifier.
        Dim conn As SqlClient.SqlConnection = Nothing
        Dim comm As SqlClient.SqlCommand = Nothing

        Try
            If IsNothing(conn) Then
                conn = New SqlClient.SqlConnection
            End If

            conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(Values.Applicativo.Retail)

            ' Any failure from here on (connection, procedure) is only shown to the user; the
            ' caller cannot tell that the cancellation was not recorded.
            conn.Open()

            comm = conn.CreateCommand

            With comm
                .CommandText = "SP_UPDATE_PASSAGGI_OPERATORI_PRODOTTI_ANNULLATI"
                .CommandType = CommandType.StoredProcedure

                AddParameter(comm, "@idriga", ParameterDirection.Input, articoloToDelete, SqlDbType.BigInt, 0)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            ' Runs whether or not the command succeeded, so the connection opened above is handed
            ' back even after an exception.
            CheckConnection(conn)
        End Try
    End Sub
    ''' <summary>
    ''' Metodo utilizzato per aggiornare l'interfaccia grafica di scontrino in risposta alla cancellazione di un conto automatica ottenuta attraverso un comando remoto
    ''' </summary>
    Public Sub CTRLREMOTO_CancellaConto()
        Try
            ' The loyalty customer is removed before anything else, and ResetContoAttivo below is
            ' called with its default True, so the bill also falls back to the generic customer.
            Me.rimuoviFidelity()

            Me.RESET_TASTIERINO_QUANTITA()

            ' Clears the typed article code so a half-entered code does not survive into the
            ' emptied bill.
            Me._txtArticoliNumber.Text = ""

            ' Empties the grid and the three database buffers and zeroes the in-memory totals of
            ' the active bill; see ResetContoAttivo.
            Me.ResetContoAttivo()

            ' Switching the timer off and on restarts its interval, so the subtotal display
            ' refresh starts a full period after the reset instead of mid-cycle.
            Me._timerSubtotaleDisplay.Enabled = False
            Me._timerSubtotaleDisplay.Enabled = True


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Cancella una riga di tipo articolo/menu da un conto indicando il codice della stessa
    ''' </summary>
    Private Sub DelRecordInScontrino(ByVal IDRiga As Long)
        Dim conn As SqlClient.SqlConnection = Nothing
        Dim comm As SqlClient.SqlCommand = Nothing

        Try
            If IsNothing(conn) Then
                conn = New SqlClient.SqlConnection
            End If

            conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(Values.Applicativo.Retail)

            conn.Open()

            comm = conn.CreateCommand

            With comm
                ' Identifies the row by both the active bill (_idCA) and the row code, together
                ' with the current operator and station codes, sized to the NChar(16) and
                ' NChar(10) columns.
                .CommandText = "SP_CANCELLA_RIGA_INSCONTRINO"
                .CommandType = CommandType.StoredProcedure

                AddParameter(comm, "@idconto", ParameterDirection.Input, Me._idCA, SqlDbType.BigInt, 0)
                AddParameter(comm, "@IDRiga", ParameterDirection.Input, IDRiga, SqlDbType.BigInt, 0)
                AddParameter(comm, "@codOperatore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                AddParameter(comm, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)

                ' Errors are reported through MSG_ERR and swallowed, so the grid is not reloaded
                ' here; reloading the bill is the caller's job.
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            CheckConnection(conn)
        End Try
    End Sub
    ''' <summary>
    ''' Pubblica un menu in risposta alla richiesta remota, inserendo la riga del menu e le portate che lo compongono
    ''' </summary>
    Public Sub CTRLREMOTO_ApplicaMenu(ByVal IDMenu As String)

        ' Holds the receipt row created for the menu header. It stays -1 when InsertArticoloMenu
        ' fails, and in that case no courses are published.
        Dim idRIGAMENU As Long

        Try
            Me.rimuoviFidelity()

            ' A menu can only be published if a menu article code is configured.
            ' InsertArticoloMenu looks the product up by that code, so a blank setting makes the
            ' whole call do nothing.
            If Not (Libreria_Impostazioni._VG_MENU_CodiceArticolo.Trim = "") Then

                ' A blank ID on the loaded entity is treated as "menu not found", and the method
                ' then does nothing more.
                Dim currentMenu As New Entita_MENU(IDMenu)

                If Not (currentMenu.ID.Trim = "") Then

                    idRIGAMENU = Me.InsertArticoloMenu(currentMenu.DENOMINAZIONE, currentMenu.PREZZOVENDITA)

                    If Not (idRIGAMENU = -1) Then

                        ' A menu with no component array produces only the header row, and the
                        ' bill is still reloaded below.
                        If Not IsNothing(currentMenu.MATRICE_MENU_COMPONENTI) Then

                            Dim i As Integer
                            ' UBound makes the loop inclusive: a menu with three components runs i
                            ' = 0, 1, 2. Components flagged LOGICALDELETED are skipped, so for
                            ' example two live components out of three produce two procedure
                            ' calls.
                            For i = 0 To UBound(currentMenu.MATRICE_MENU_COMPONENTI)
                                If currentMenu.MATRICE_MENU_COMPONENTI(i).LOGICALDELETED = False Then
                                    ' Each course is linked to the header row idRIGAMENU. The day
                                    ' is passed as CByte(DayOfWeek), from 0 on Sunday to 6 on
                                    ' Saturday, and the date as today without time. Because
                                    ' ElaboraPortataContiscontrino catches its own errors, one
                                    ' failing course shows a message and the loop goes on with the
                                    ' next. A configuration mode outside 0–255 makes CByte throw,
                                    ' which jumps straight to the Catch and skips FillConto.
                                    Me.ElaboraPortataContiscontrino(idRIGAMENU, _
                                                                    AppParameters.Azienda.ToUpper, _
                                                                    CByte(Libreria_Impostazioni._VG_MENU_ModalitaConfigurazione), _
                                                                    CByte(Now.DayOfWeek), _
                                                                    Now.Date, _
                                                                    currentMenu.MATRICE_MENU_COMPONENTI(i).IDPORTATA, _
                                                                    currentMenu.MATRICE_MENU_COMPONENTI(i).QTA, _
                                                                    Me._idCA, _
                                                                    Libreria_Impostazioni._VG_UTENTE_codice, _
                                                                    AppParameters.Postazione)
                                End If

                            Next

                        End If

                        ' Rebuilds the grid from the database so that the header row and every
                        ' course written by the stored procedure appear.
                        Me.FillConto(Me._idCA, False)

                        Me.REFOCUS(Nothing, Nothing)

                    End If

                End If

            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Pubblica un menu in risposta alla richiesta remota
    ''' </summary>
    ''' <remarks>Questo menu è configurato per avere un prezzo, un cliente, un potenziale listino<-->turno prestabilito.</remarks>
    Public Sub CTRLREMOTO_ApplicaMenuFISSO(ByVal IDMenu As String)

        Try
            Me.rimuoviFidelity()

            ' Uses the same guards as CTRLREMOTO_ApplicaMenu, but no header row is inserted: each
            ' course is published on its own, with the current customer, shift and price list.
            If Not (Libreria_Impostazioni._VG_MENU_CodiceArticolo.Trim = "") Then

                Dim currentMenu As New Entita_MENU(IDMenu)

                If Not (currentMenu.ID.Trim = "") Then

                    If Not IsNothing(currentMenu.MATRICE_MENU_COMPONENTI) Then

                        Dim i As Integer
                        For i = 0 To UBound(currentMenu.MATRICE_MENU_COMPONENTI)
                            If currentMenu.MATRICE_MENU_COMPONENTI(i).LOGICALDELETED = False Then
                                ' The customer code comes from _entClienteCorrente after
                                ' rimuoviFidelity has already run, and the shift and price list
                                ' come from the values chosen on the control. Any exception raised
                                ' while building these arguments ends the loop in the outer Catch.
                                Me.ElaboraPortataContiscontrinoFISSO(AppParameters.Azienda.ToUpper, _
                                                                CByte(Libreria_Impostazioni._VG_MENU_ModalitaConfigurazione), _
                                                                CByte(Now.DayOfWeek), _
                                                                Now.Date, _
                                                                currentMenu.MATRICE_MENU_COMPONENTI(i).IDPORTATA, _
                                                                currentMenu.MATRICE_MENU_COMPONENTI(i).QTA, _
                                                                Me._idCA, _
                                                                Libreria_Impostazioni._VG_UTENTE_codice, _
                                                                AppParameters.Postazione, _
                                                                _entClienteCorrente._codice.Trim, _
                                                                Me._codTurnoOpzionato, _
                                                                Me._codListinoOpzionato)
                            End If

                        Next

                    End If

                    ' Reloads the bill even when the menu had no components, so the grid always
                    ' reflects the database after the call.
                    Me.FillConto(Me._idCA, False)

                    Me.REFOCUS(Nothing, Nothing)

                End If

            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' inserisce un articolo del tipo Menu su un conto. Menu che non ha le componenti pubblicate singolarmente.
    ''' </summary>
    Private Function InsertArticoloMenu(ByVal descrizioneMenu As String, ByVal prezzoMenu As Decimal) As Integer
        ' Starts at -1 and only changes after WriteInConto returns. The caller treats -1 as
        ' "nothing inserted" when the product lookup fails or an exception happens before the
        ' write.
        Dim idRIGA As Long = -1

        Try
            Dim prodotto As ProdottoScontrino
            prodotto = Nothing

            ' Loads the configured menu article as a template product. Its description and price
            ' are then overwritten with the menu's own values, so the article's catalogue values
            ' are never shown.
            If Me.GET_PRODOTTO_DA_CODICE_PRODOTTO(prodotto, Libreria_Impostazioni._VG_MENU_CodiceArticolo.Trim) Then

                prodotto.Descrizione = descrizioneMenu
                prodotto.Euro = prezzoMenu

                ' The multiple-row flag is set before WriteInConto, because the write runs with
                ' whatever state the control has at that moment.
                Me._rigaMultipla = True

                ' The row is priced under the price list currently chosen on the control, not a
                ' list taken from the menu.
                prodotto.CodiceListino = Me._codListinoOpzionato

                ' The row code returned by the write is stored on the product and also returned.
                ' The courses later reference it as @IDRigaArticoloMenu.
                prodotto.IDRiga = CLng(Me.WriteInConto(prodotto))

                idRIGA = prodotto.IDRiga

                ' Clears the typed code and the free-sale and department-sale flags, so the next
                ' article entered is a normal sale.
                Me._txtArticoliNumber.Text = ""
                Me._nextArticleFreeSell = False
                Me._venditaDaVenditaReparti = False

                Me.VisualizzaArticoloSuDisplay()

            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

        Return idRIGA
    End Function
    ''' <summary>
    ''' Pubblica nello scontrino le singole portate che compongono un menu. Questo metodo è usato per gestire i menu che non hanno prezzo/cliente/listino<-->turno configurato a priori.
    ''' </summary>
    Private Sub ElaboraPortataContiscontrino(ByVal IDRigaArticoloMenu As Long, _
                                                ByVal keyaz As String, _
                                                ByVal MODE As Byte, _
                                                ByVal NELGIORNO As Byte, _
                                                ByVal INDATA As Date, _
                                                ByVal IDPortata As String, _
                                                ByVal QTAPortata As Integer, _
                                                ByVal idconto As Long, _
                                                ByVal codOperatore As String, _
                                                ByVal codPostazione As String)
        Dim connLocal As New SqlClient.SqlConnection
        Dim parLocal() As SqlParameter

        Try
            connLocal.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)

            connLocal.Open()

            ' ReDim with upper bound 9 gives ten slots, 0 to 9, one for each procedure parameter
            ' in the order filled below.
            ReDim parLocal(9)
            parLocal(0) = GestioneDB.GetPar__IN("@IDRigaArticoloMenu", IDRigaArticoloMenu, SqlDbType.BigInt, 0)
            ' The company key is sent as NChar(3) and the course ID as NChar(16); longer values
            ' are cut to these sizes by the parameter definitions.
            parLocal(1) = GestioneDB.GetPar__IN("@keyaz", keyaz, SqlDbType.NChar, 3)
            parLocal(2) = GestioneDB.GetPar__IN("@MODE", MODE, SqlDbType.TinyInt, 0)
            parLocal(3) = GestioneDB.GetPar__IN("@NELGIORNO", NELGIORNO, SqlDbType.TinyInt, 0)
            parLocal(4) = GestioneDB.GetPar__IN("@INDATA", INDATA, SqlDbType.SmallDateTime, 0)
            parLocal(5) = GestioneDB.GetPar__IN("@IDPortata", IDPortata, SqlDbType.NChar, 16)
            parLocal(6) = GestioneDB.GetPar__IN("@QTAPortata", QTAPortata, SqlDbType.Int, 0)
            parLocal(7) = GestioneDB.GetPar__IN("@idConto", idconto, SqlDbType.BigInt, 0)
            parLocal(8) = GestioneDB.GetPar__IN("@codOperatore", codOperatore, SqlDbType.NChar, 16)
            parLocal(9) = GestioneDB.GetPar__IN("@codPostazione", codPostazione, SqlDbType.NChar, 10)

            ' Runs SP_MENU_APPLICA_AUTO through the shared helper on the connection opened above,
            ' with Nothing passed for the transaction argument.
            GestioneDB.EseguiSPInTransazione(connLocal, Nothing, "SP_MENU_APPLICA_AUTO", parLocal, 0)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            ' Disposes the local connection in every case, so each course costs one open and one
            ' close.
            GestioneDB.DestroyConnection(connLocal)
        End Try
    End Sub
    ''' <summary>
    ''' Pubblica nello scontrino le singole portate che compongono un menu. Questo metodo è usato per gestire i menu che HANNO prezzo/cliente/listino<-->turno configurato a priori.
    ''' </summary>
    Private Sub ElaboraPortataContiscontrinoFISSO(ByVal keyaz As String, _
                                                ByVal MODE As Byte, _
                                                ByVal NELGIORNO As Byte, _
                                                ByVal INDATA As Date, _
                                                ByVal IDPortata As String, _
                                                ByVal QTAPortata As Integer, _
                                                ByVal idconto As Long, _
                                                ByVal codOperatore As String, _
                                                ByVal codPostazione As String, _
                                                ByVal codiceCliente As String, _
                                                ByVal codiceTurno As String, _
                                                ByVal codiceListino As String)
        Dim connLocal As New SqlClient.SqlConnection
        Dim parLocal() As SqlParameter

        Try
            connLocal.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)

            connLocal.Open()

            ' Upper bound 11 gives twelve slots. This list has no menu-row parameter but adds
            ' customer, shift and price list; the price list is sent as NChar(2).
            ReDim parLocal(11)
            parLocal(0) = GestioneDB.GetPar__IN("@keyaz", keyaz, SqlDbType.NChar, 3)
            parLocal(1) = GestioneDB.GetPar__IN("@MODE", MODE, SqlDbType.TinyInt, 0)
            parLocal(2) = GestioneDB.GetPar__IN("@NELGIORNO", NELGIORNO, SqlDbType.TinyInt, 0)
            parLocal(3) = GestioneDB.GetPar__IN("@INDATA", INDATA, SqlDbType.SmallDateTime, 0)
            parLocal(4) = GestioneDB.GetPar__IN("@IDPortata", IDPortata, SqlDbType.NChar, 16)
            parLocal(5) = GestioneDB.GetPar__IN("@QTAPortata", QTAPortata, SqlDbType.Int, 0)
            parLocal(6) = GestioneDB.GetPar__IN("@idConto", idconto, SqlDbType.BigInt, 0)
            parLocal(7) = GestioneDB.GetPar__IN("@codOperatore", codOperatore, SqlDbType.NChar, 16)
            parLocal(8) = GestioneDB.GetPar__IN("@codPostazione", codPostazione, SqlDbType.NChar, 10)
            parLocal(9) = GestioneDB.GetPar__IN("@codcli", codiceCliente, SqlDbType.NChar, 16)
            parLocal(10) = GestioneDB.GetPar__IN("@codTurno", codiceTurno, SqlDbType.NChar, 16)
            parLocal(11) = GestioneDB.GetPar__IN("@codListino", codiceListino, SqlDbType.NChar, 2)



            ' Same helper call as the non-fixed variant, but it runs SP_MENU_APPLICA_AUTO_FISSO
            ' with the customer, shift and price-list values.
            GestioneDB.EseguiSPInTransazione(connLocal, Nothing, "SP_MENU_APPLICA_AUTO_FISSO", parLocal, 0)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(connLocal)
        End Try
    End Sub
    ''' <summary>
    ''' Gestisce la rimozione di tutti gli articoli afferenti a quel conto in gesitone. 
    ''' </summary>
    ''' <param name="reimpostaClienteGenerico">
    ''' SE impostato a False indica che siamo, al momento della chiamata, in cancellazione di un conto.
    ''' In questa situazione il cliente del conto attivo verrà mantenuto immutato
    ''' </param>
    Private Sub ResetContoAttivo(Optional ByVal reimpostaClienteGenerico As Boolean = True)
        Try

            ' The on-screen table is emptied first, so the grid is blank even if a database step
            ' below fails.
            Me._tbScontrino.Rows.Clear()

            ' Each of the three buffer clears opens its own connection and catches its own errors.
            ' They are not one transaction: if one fails, the next ones still run. The bill code
            ' is narrowed with CInt for the two procedures that take an Int.
            Me.ClearBufferScontrino(Me._idCA)
            Me.ClearBufferBuoniPasto(CInt(Me._idCA))
            Me.ClearBufferMenu(CInt(Me._idCA))

            ' Zeroes change, cash, meal vouchers, undiscounted total and the customer and subtotal
            ' variations of the active bill's slot in _matriceConti, and restores the default
            ' payment code.
            With Me._matriceConti(CInt(Me._idCA))
                .restoConto = 0
                .contanteConto = 0
                .totaleBuoni = 0
                .codicePagamento = Me._codPagamentoDefault
                .TOTALENonScontato = 0

                .VARSUTOTAssoluta = 0
                .VARCLIApplicata = False
                .VARCLIAssoluta = 0
            End With

            ' The price list falls back to the default. Its number for highlighting is taken from
            ' the second character onward: a code such as "A3" gives Substring(1) = "3" and then
            ' 3. A code shorter than two characters makes Substring or CInt throw, and the
            ' remaining reset steps are skipped.
            Me._codListinoOpzionato = Me.ValutaListinoDefault
            Me.evidenziaListinoSelezionato(CInt(Me._codListinoOpzionato.Substring(1)))

            ' Resets the change text to zero in comma-decimal form. _pbTotaleScontrino_Click
            ' parses this text, so after a reset the change panel cannot be reopened until a
            ' positive change is set again.
            Me._txtRestoConto.Text = "0,00"
            Me._txtRestoConto.Visible = False
            Me._pbRestoScontrino.Visible = False

            ' Callers pass False to keep the bill's current customer; the default True switches
            ' back to the generic customer.
            If reimpostaClienteGenerico = True Then
                Me.SetClienteGenerico(False, False)
            End If

            Me.REFOCUS(Nothing, Nothing)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Pulisce la tabella IN LINEA dell'db che si occupa di risolvere la problematica del 'caricamento ritardato di uno scontrino appena ricostruito nelle sue componenti grafiche'
    ''' </summary>
    Private Sub ClearBufferScontrino(ByVal idScontrino As Long)
        Dim conn As SqlClient.SqlConnection = Nothing
        Dim comm As SqlClient.SqlCommand = Nothing

        Try
            If IsNothing(conn) Then
                conn = New SqlClient.SqlConnection
            End If

            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)

            conn.Open()

            comm = conn.CreateCommand

            With comm
                ' Calls SP_ERASE_CONTO for the given bill, stamping the operator and station
                ' codes.
                .CommandText = "SP_ERASE_CONTO"
                .CommandType = CommandType.StoredProcedure

                AddParameter(comm, "@idconto", ParameterDirection.Input, idScontrino, SqlDbType.BigInt, 0)
                AddParameter(comm, "@codOperatore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                AddParameter(comm, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            CheckConnection(conn)
        End Try
    End Sub
    ''' <summary>
    ''' Pulisce la tabella IN LINEA dell'db che registra i buoni pasto del conto attivo
    ''' </summary>
    Private Sub ClearBufferBuoniPasto(ByVal idScontrino As Integer)
        Dim conn As SqlClient.SqlConnection = Nothing
        Dim comm As SqlClient.SqlCommand = Nothing

        Try
            If IsNothing(conn) Then
                conn = New SqlClient.SqlConnection
            End If

            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)

            conn.Open()

            comm = conn.CreateCommand

            With comm
                ' Here the bill code is sent as Int, not BigInt, matching the Integer parameter
                ' that ResetContoAttivo passes after CInt.
                .CommandText = "SP_ERASE_BUONIPASTO"
                .CommandType = CommandType.StoredProcedure

                AddParameter(comm, "@idconto", ParameterDirection.Input, idScontrino, SqlDbType.Int, 0)
                AddParameter(comm, "@codOperatore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                AddParameter(comm, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            CheckConnection(conn)
        End Try
    End Sub
    ''' <summary>
    ''' Pulisce la tabella IN LINEA dell'db che si occupa di registrare le righe di tipo Menu che vengono spalmate in più righe in tabella sul conto attivo
    ''' </summary>
    Private Sub ClearBufferMenu(ByVal idScontrino As Integer)
        Dim conn As SqlClient.SqlConnection = Nothing
        Dim comm As SqlClient.SqlCommand = Nothing

        Try
            If IsNothing(conn) Then
                conn = New SqlClient.SqlConnection
            End If

            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)

            conn.Open()

            comm = conn.CreateCommand

            With comm
                ' Calls SP_ERASE_CONTISCONTRINO_MENU with the same Int bill code, operator and
                ' station as the voucher clear.
                .CommandText = "SP_ERASE_CONTISCONTRINO_MENU"
                .CommandType = CommandType.StoredProcedure

                AddParameter(comm, "@idconto", ParameterDirection.Input, idScontrino, SqlDbType.Int, 0)
                AddParameter(comm, "@codOperatore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                AddParameter(comm, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            CheckConnection(conn)
        End Try
    End Sub

#Region "Gestione Resto"

    ''' <summary>
    ''' Gestisce la visualizzazione del pannello Resto Conto in risposta a un comando remoto.
    ''' </summary>
    Public Sub CTRLREMOTO_Resto()
        Dim frmResto As B013_ImpostazioneResto

        Try
            ' Without the change permission nothing happens, not even the refocus below.
            If Libreria_Impostazioni._VG_UTENTE_permessi.VENDITA_RESTO = True Then
                ' A bill with a zero or negative total never opens the dialog, so no change can be
                ' recorded for it.
                If Me.TOTCONTO > 0 Then
                    ' The form gets the bill index as Single, zero for both amounts, and the
                    ' change text box and icon, so that it can write the change straight into the
                    ' control.
                    frmResto = New B013_ImpostazioneResto(Nothing, Nothing, 0D, 0D, CType(_idCA, Single), Me._txtRestoConto, Me._pbRestoScontrino)
                    frmResto.Importo = CDbl(Me.TOTCONTO)
                    ' Resto is called before ShowDialog with the change text box, so the form is
                    ' set up on that box before the user types the cash.
                    frmResto.Resto(Me._txtRestoConto)
                    frmResto.ShowDialog(Me)

                    ' Values are stored only if both the change text and the cash typed in the
                    ' form are numeric. A cancelled or empty entry leaves the bill's earlier
                    ' restoConto and contanteConto as they were. Both checks and Decimal.Parse use
                    ' the current culture.
                    If IsNumeric(Me._txtRestoConto.Text) And IsNumeric(frmResto.Contante) Then
                        Me._matriceConti(CInt(Me._idCA)).restoConto = Decimal.Parse(Me._txtRestoConto.Text)
                        Me._matriceConti(CInt(Me._idCA)).contanteConto = Decimal.Parse(frmResto.Contante)
                    End If
                End If

                Me.REFOCUS(Nothing, Nothing)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Metodo che nasconde il pannello Resto Conto al click sul PictureBox posizionato accanto al campo del resto.
    ''' </summary>
    Private Sub _pbRestoScontrino_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbRestoScontrino.Click
        Try
            ' Only hides the change field and its icon; the amounts stored in _matriceConti stay
            ' untouched and can be shown again from the total icon.
            Me._pbRestoScontrino.Visible = False
            Me._txtRestoConto.Visible = False

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Metodo privato utilizzato per abilitare la visualizzazione del pannello Resto Conto.
    ''' </summary>
    Private Sub _pbTotaleScontrino_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbTotaleScontrino.Click
        Try
            ' Shows the change panel only for a positive change. After a reset the text is "0,00",
            ' which parses to 0, so the panel stays hidden. Text that cannot be parsed throws and
            ' is reported instead of being shown.
            If Single.Parse(Me._txtRestoConto.Text) > 0 Then
                Me._pbRestoScontrino.Visible = True
                Me._txtRestoConto.Visible = True
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Riempie la gridList Degli Articoli con un codice a barre inserito in un campo di testo
    ''' </summary>
    Private Sub FillGridArticoli(ByVal radx As String)
        Dim conn As SqlClient.SqlConnection = Nothing
        Dim comm As SqlClient.SqlCommand = Nothing


        Try
            If IsNothing(conn) Then
                conn = New SqlClient.SqlConnection
            End If

            conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)

            conn.Open()

            ' The article table is emptied before the fill, so results from an earlier search do
            ' not pile up with the new ones.
            Me._tbArticoli.Rows.Clear()

            comm = conn.CreateCommand

            With comm
                .CommandText = "SP_SELECT_ARTICOLI_FORGRIDSCONTRINO"
                .CommandType = CommandType.StoredProcedure

                ' The search text is sent as NVarChar(20), so longer input is cut to 20 characters
                ' by the parameter definition.
                AddParameter(comm, "@radx", ParameterDirection.Input, radx, SqlDbType.NVarChar, 20)
            End With

            ' The adapter is kept in the _da field. Because the connection is already open, Fill
            ' leaves it open, and CheckConnection in Finally is what closes it.
            Me._da = New SqlClient.SqlDataAdapter(comm)

            Me._da.Fill(Me._tbArticoli)
            ' Unbound and bound again, so that Mono's DataGrid lays out the refilled rows (bound to the same table, a click on it throws)
            If Type.GetType("Mono.Runtime") IsNot Nothing Then _gridArticoli.DataSource = Nothing : _gridArticoli.DataSource = _tbArticoli

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            CheckConnection(conn)
        End Try
    End Sub
#End Region


End Class
