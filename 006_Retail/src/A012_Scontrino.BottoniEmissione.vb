Imports ElriTor
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.Values
Imports System.Data.SqlClient

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

    ' _idCA, emissioneDocumento and TxtCodArticolo are declared in A012_Scontrino.ProprietaCliente/.ContoAttivo/.VariazioniArticolo.vb

    Private Sub _txtCodArticolo_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _txtCodArticolo.KeyUp


        Dim tbTemp As DataTable

        Try

            If _txtCodArticolo.Text <> "" Then
                ' CONDIZIONE PER EVITARE CHE ENTRI MENTRE E' AVVIATO LO SCANNER 
                If Mid(_txtCodArticolo.Text, 1, 1) = " " Then


                    ' 1) FASE PRELIMINARE 
                    _tbArticoli.Rows.Clear()
                    _gridArticoli.Visible = True

                    ' 2) RIEMPIMENTO DEL GRID
                    FillGridArticoli(_txtCodArticolo.Text.Trim)

                    If _VG_SCONTRINO_TastieraRicercaArticolo Then
                        ' The keyboard opens only on a lone space, not on every keystroke of a
                        ' search.
                        If _txtCodArticolo.Text = " " Then

                            _frmTastieraRICART = New V014_CommonKeyboard(_chiamante, _
                                                                         Nothing, _
                                                                         Nothing, _
                                                                         Nothing, _
                                                                         _txtCodArticolo.Text, _
                                                                         "", _
                                                                         TxtCodArticolo, _
                                                                         0)
                            With _frmTastieraRICART
                                ' This flag is true only while the modal keyboard is open. It lets
                                ' TextChanged refilter the grid as the keyboard edits the textbox,
                                ' since KeyUp does not fire on this control meanwhile.
                                _GESTISCI_RICERCA_ARTICOLO_DA_TASTIERA = True
                                .ShowDialog()
                                .Dispose()
                                _GESTISCI_RICERCA_ARTICOLO_DA_TASTIERA = False

                            End With
                            _frmTastieraRICART = Nothing
                            
                            If _tbArticoli.Rows.Count = 1 Then

                                ' This assumes the grid DataSource is a DataTable, as
                                ' FillGridArticoli is expected to set it.
                                tbTemp = _gridArticoli.DataSource
                                _codeItemSelected = tbTemp.Rows(0)("CODARTICOLO")
                                ' The leading space keeps the text in manual search mode. The
                                ' simulated Enter then confirms the single match as if it had been
                                ' typed.
                                _txtCodArticolo.Text = " " & _codeItemSelected
                                
                                _txtCodArticolo_KeyPress(Me, New KeyPressEventArgs((ChrW(Keys.Enter))))

                                _gridArticoli.Visible = False


                            ElseIf _txtCodArticolo.Text <> "" AndAlso Mid(_txtCodArticolo.Text, 1, 1) <> " " Then
                                ' 4) POSIZIONA IL CURSORE ALLA FINE DELLA RICERCA 
                                SendKeys.Send("{END}")
                                SendKeys.Send("{ENTER}")

                            End If

                            REFOCUS(Nothing, Nothing)

                        End If
                    End If

                Else
                    _gridArticoli.Visible = False
                End If

            Else
                _gridArticoli.Visible = False

            End If

        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub _txtCodArticolo_TextChanged(sender As Object, e As System.EventArgs) Handles _txtCodArticolo.TextChanged
        Try
            ' Outside the keyboard dialog this handler does nothing, and KeyUp drives the search.
            If _GESTISCI_RICERCA_ARTICOLO_DA_TASTIERA Then
                If _txtCodArticolo.Text <> "" Then
                    ' CONDIZIONE PER EVITARE CHE ENTRI MENTRE E' AVVIATO LO SCANNER 
                    If Mid(_txtCodArticolo.Text, 1, 1) = " " Then


                        ' 1) FASE PRELIMINARE 
                        _tbArticoli.Rows.Clear()
                        _gridArticoli.Visible = True

                        ' 2) RIEMPIMENTO DEL GRID
                        FillGridArticoli(_txtCodArticolo.Text.Trim)


                    Else
                        _gridArticoli.Visible = False
                    End If

                Else
                    _gridArticoli.Visible = False

                End If
            End If

        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _gridArticoli_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles _gridArticoli.MouseDown

        Try
            Dim item As DataGrid.HitTestInfo = _gridArticoli.HitTest(e.X, e.Y)
            Dim posRow As Integer = item.Row
            Dim nRows As Integer
            ' Only a plain DataTable source is handled. Any other source leaves the selection
            ' unchanged.
            If _gridArticoli.DataSource.GetType.ToString = "System.Data.DataTable" Then

                Dim tbTemp As DataTable = _gridArticoli.DataSource
                nRows = tbTemp.Rows.Count
                ' HitTest returns -1 for clicks outside the rows, so both bounds are checked
                ' before indexing.
                If posRow > -1 And posRow < nRows Then

                    _codeItemSelected = tbTemp.Rows(posRow)("CODARTICOLO")
                    _txtCodArticolo.Text = " " & _codeItemSelected
                    _txtCodArticolo_KeyPress(Me, New KeyPressEventArgs((ChrW(Keys.Enter))))

                    _gridArticoli.Visible = False
                    FirstRowSelected()
                    _txtCodArticolo.Focus()
                End If
            End If
            REFOCUS(Nothing, Nothing)
        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Public WriteOnly Property Turno() As Values.Turno
        Set(ByVal value As Values.Turno)
            Try
                ' Nothing is ignored and the previously selected shift is kept.
                If Not IsNothing(value) Then
                    _codTurnoOpzionato = value.codice
                    _denTurnoOpzionato = value.denominazione
                    _txtCodTurno.Text = _denTurnoOpzionato
                End If
            Catch ex As Exception
                MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Azione da fare in caso di selezione del cliente
    ''' </summary>
    Public Sub CTRLREMOTO_SelezioneCliente()
        Try
            If _VG_UTENTE_permessi.VENDITA_VENDITAACLIENTI Then

                ' Any fidelity link is dropped before a new customer is picked.
                rimuoviFidelity()

                ' The last argument is true only when the total is 100 or less, restaurant mode is
                ' on, and search by name is not forced.
                Dim frmSelCli As New B015_SelezioneCliente(Me, Nothing, Nothing, Nothing, (_TOTCONTO <= 100 And _Mod_RISTORANTE And Not _VG_SCONTRINO_RicercaClienteSemprePerDenominazione))
                With frmSelCli
                    .ShowDialog(Me)
                End With
                REFOCUS(Nothing, Nothing)
            End If
        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Azione da fare in caso di selezione del metodo di pagamento
    ''' </summary>
    Public Sub CTRLREMOTO_SelezionePagamento()
        Try
            'NELLA FUNZIONARICERCA().. è previsto che apre automaticamente la finestra di selezione del pagamento. Noi con il telecomando facciamo partire la gestione da qui, per cui non
            'voglio che questo evento scatti
            _trigger_RICHIEDIIMPOSTAZIONEPAGAMENTO = False
            ' The current payment of the open conto preselects the choice.
            Dim frmSelCli = New B016_SelezionePagamenti(Me, Nothing, 0, 0, _matriceConti(_idCA).codicePagamento)
            With frmSelCli
                .ShowDialog(Me)
            End With
            REFOCUS(Nothing, Nothing)
        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Questa funzione è finalizzata allo shortcut della "P" dal classe TELECOMANDO.vb, e deve fare quello che farebbe il click del 
    ''' bottone del frame scontrino (all'interno del quale vi è una gestione anche sul codice ART Provvisorio oltre che su quello 
    ''' relativo all'emissione dello scontrino 
    ''' </summary>
    Public Sub CTRLREMOTO_Registratore()
        Try
            ' With rows on the receipt this only requests a non-fiscal document. The device dialog
            ' opens only on an empty receipt.
            If _gridDataNEW.RowCount > 0 Then
                _nonFiscaleOnDemand = True
            Else
                If _VG_UTENTE_permessi.FORM_CHIUSURE_FISCALI Then

                    Dim AttachDetach As New B014_FunzioniDispositivi(Nothing, Nothing, Nothing, Nothing)
                    AttachDetach.ShowDialog(Me)

                    ' The attach state is refreshed only outside disaster mode and while the
                    ' customer display shows ON.
                    If Not _VG_DISASTERMODE_Attivo And _picCliente_ON.Visible Then
                        Dim statoCorrente As Boolean = setAttachDetach(AppParameters.Postazione)

                        _picCliente_OFF.Visible = Not statoCorrente
                        _picCliente_ON.Visible = statoCorrente

                        ' Documents are issued only while the printer link is detached.
                        emissioneDocumento = Not statoCorrente

                    End If
                End If
            End If

            REFOCUS(Nothing, Nothing)
        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Questa funzione è finalizzata allo shortcut del "DEL" dal classe TELECOMANDO.vb, e deve fare quello che farebbe il click del 
    ''' bottone del frame scontrino e riportare una qualisasi informazione sulla label
    ''' </summary>
    Public Sub CTRLREMOTO_LabelInformazioni(ByVal stringa As String)
        Try
            _txtArticoliNumber.Text = stringa
        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Controllo presenza di buoni pasto nel conto aperto 
    ''' </summary>
    Private Function CheckIsPresentBuoniPasto() As Boolean
        ' A zero or negative total counts as no meal vouchers.
        If _matriceConti(_idCA).totaleBuoni > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Private WriteOnly Property BuoniConto() As Decimal
        Set(ByVal value As Decimal)
            _matriceConti(_idCA).totaleBuoni = value
        End Set
    End Property

    ''' <summary>
    ''' Procedura per il cambio automatico utente, quando si fa un Pagamento Futuro, con chiusura conto,e con un
    ''' operatore diverso dall'utente connesso. 
    ''' In questa procedura verrà memorizzato lo stato dell'utente connesso, l'esecuzione di tutte le operazioni di chiusura conto,
    ''' l'associazione dell'operatore stesso al conto 
    ''' e il successivo ripristino dell'utente connesso. 
    ''' </summary>
    Private Sub ProceduraChiusuraContoConUnAltroUtente(ByVal barcodeUtente As String)

        Try
            Dim statoUtente_connesso As Boolean
            Dim statoUtente_codice As String
            Dim statoUtente_nome As String
            Dim statoUtente_password As String
            Dim statoUtente_tipologia As String
            Dim statoUtente_permessi As _SG_tipologiaOperatore
            Dim nome As String
            Dim password As String

            ' 1) MEMORIZZO STATO UTENTE CONNESSO ED ESEGUO IL SUO LOGOUT 
            statoUtente_connesso = _VG_UTENTE_connesso
            statoUtente_codice = _VG_UTENTE_codice
            statoUtente_nome = _VG_UTENTE_nome
            statoUtente_password = _VG_UTENTE_password
            statoUtente_tipologia = _VG_UTENTE_tipologia
            statoUtente_permessi = _VG_UTENTE_permessi

            'LASCIO CHE VA IN LOGOUT L'UTENTE CORRENTE 

            nome = ""
            password = ""


            ' 2) LOGIN UTENTE PER IL CAMBIO DEL PAGAMENTO FUTURO IN CONTANTE E LA CHIUSURA DEL RELATIVO COMANDA 
            If ACCESSOUTENTE_CREDENZIALI_DA_BARCODE(barcodeUtente, nome, password) Then


                If ACCESSOUTENTE_LOGIN(nome, password) Then

                    ' This must run after the badge login, so _VG_UTENTE_codice is already the
                    ' badge operator. The conto moves from the saved operator to that one before
                    ' it is closed.
                    CambiaOperatoreScontrino(_idCA, statoUtente_codice, _VG_UTENTE_codice) 'associo l'operatore corrente al conto che si andrà a chiudere
                    ' Errors in CambiaOperatoreScontrino are only shown, so closing still runs if
                    ' the operator change failed.
                    GestioneChiusuraDelConto(False)

                    ' 3) EFFETTUO IL LOGOUT DELL'OPERATORE CAMERIERE E RIPRISTINO DELL'OPERATORE PRIMARIO 
                    If Not ACCESSOUTENTE_LOGIN(statoUtente_nome, statoUtente_password) Then
                        GestioneErrori.TraceMsg(_VG_errRoot, "Ripristino utente da scontrino non riuscito", "", _VG_errMode)
                        Application.Exit()
                    End If

                Else
                    MSG_ERR(_DG("09050556"), True) ' Livello di Sicurezza Insufficiente per l'operazione richiesta 
                End If

            Else
                MSG_ERR(_DG("09050558"), True) ' Nessun operatore associato alla tessera digitale 
            End If

        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Procedura per il cambio automatico dell'operatore, durante il pagamento futuro. 
    ''' </summary>
    ''' <param name="idScontrino">Identificativo numerico del conto target</param>
    ''' <param name="operatorePrecedente">Identificativo alfanumerico dell'operatore originario del conto target</param>
    ''' <param name="operatoreNuovo">Identificativo alfanumerico dell'operatore destinato al conto target</param>
    Private Sub CambiaOperatoreScontrino(ByVal idScontrino As Integer, ByVal operatorePrecedente As String, ByVal operatoreNuovo As String)
        Dim comm As SqlCommand = Nothing
        Dim _conn As SqlConnection = Nothing
        Try

            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            _conn.ConnectionString = GestioneDB.getStringConnection
            _conn.Open()

            comm = _conn.CreateCommand

            With comm
                .CommandText = "SP_CONTISCONTRINO_CAMBIA_OPERATORE"
                .CommandType = CommandType.StoredProcedure

                ' idScontrino is an Integer, while the caller passes the Long _idCA.
                AddParameter(comm, "@idconto", ParameterDirection.Input, idScontrino, SqlDbType.Int)
                ' NChar parameters are fixed length: the operator code is 16 characters and the
                ' station code is 10.
                AddParameter(comm, "@codOperatore", ParameterDirection.Input, operatorePrecedente, SqlDbType.NChar, 16)
                AddParameter(comm, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                AddParameter(comm, "@codOperatoreNEW", ParameterDirection.Input, operatoreNuovo, SqlDbType.NChar, 16)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' The connection is closed whether or not the procedure succeeded.
            CheckConnection(_conn)
        End Try

    End Sub

    ''' <summary>
    ''' Funzione chiamata in fase di chiusura dello scontrino
    ''' Sblocca automaticamente il POS, nel caso di scontrino contante , reso
    ''' </summary>
    Public Sub CallInsertResoCliente()
        ' When _idCA is above 5000 the call returns without doing anything.
        If _idCA > 5000 Then Return
        rimuoviFidelity()
        ' The flag is set before closing so GestioneChiusuraDelConto follows the return path.
        _nuovaGestioneResi = True
        GestioneChiusuraDelConto(False)
    End Sub

    Public Sub CallChiudiConto(codDocumento As String, codPagamento As String, varCliente As Decimal, docType As _
              ValueDocumentType)
        Try
            ' The conto is reloaded only when varCliente is non-zero. The second argument is true
            ' only for a credit note.
            If varCliente <> 0 Then
                FillConto(_idCA, docType = ValueDocumentType.NC)
            End If

            NuovaChiudiConto(codDocumento, codPagamento, docType)
        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#Region " Bottoni Emissione "


    Public Sub _btnChiudiConto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChiudiConto.Click
        Try
            'Gestione della versione RIVENDITORI: vincolo massimo di 100 scontrini al giorno
            If _Versione = GUARDIAN.Versioni.RIVENDITORI Then
                ' This returns -1 when the query fails or yields NULL, so a failure never blocks
                ' closing.
                Dim numero As Integer = GestioneNumeroMaxScontriniNotForResale()
                ' Closing is blocked only when the count exceeds 100. A count of exactly 100 still
                ' closes.
                If numero > 100 Then
                    MSG_INFO("Superato limite Numero scontrini giornalieri per versione Rivenditori", True)
                    Exit Sub
                End If
            End If

            GestioneChiusuraDelConto(False)

        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

    Private Function GestioneNumeroMaxScontriniNotForResale() As Integer
        Dim comm As SqlCommand = Nothing
        Dim param As New SqlParameter
        Dim esito As Integer = -1

        Try
            If IsNothing(_conn) Then _conn = New SqlConnection

            _conn.ConnectionString = GestioneDB.getStringConnection
            _conn.Open()

            comm = _conn.CreateCommand
            With comm
                .Parameters.Clear()
                .CommandText = "SP_RILEVA_NUMERO_SCONTRINO_GIORNALIERO"
                .CommandType = CommandType.StoredProcedure

                ' @esito is an output parameter and is read after ExecuteNonQuery.
                param = AddParameter(comm, "@esito", ParameterDirection.Output, 0, SqlDbType.Int)

            End With

            comm.ExecuteNonQuery()

            If Not IsDBNull(param.Value) Then esito = param.Value

        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            If Not IsNothing(_conn) Then CheckConnection(_conn)
        End Try

        Return esito
    End Function
    ''' <summary>
    ''' Gestione articoli preventivamente encodati con il codice articolo speciale "0000000099999" che identifica una richiesta di quantità 
    ''' da fare al termine dell'inserimento del codice articolo, e prima di muoversi verso le decisioni del pagamento
    ''' </summary>
    Private Sub ControlloPresenzaArticoliConRichiestaQuantita()
        Try
            ' Exit For is required because FillConto reloads _tbScontrino, and the For Each would
            ' otherwise keep walking rows that are no longer current. The Do loop then rescans
            ' from the first row. It ends only once ResetFlagRichiestaQuantita has cleared the
            ' flag on every asked row.
            Dim ciclo As Boolean = False

            Do
                ciclo = False

                If _gridDataNEW.Rows.Count > 0 Then
                    For Each riga As DataRow In _tbScontrino.Rows

                        If CBool(riga("RICHIEDIQUANTITA")) Then
                            Dim idriga As Long = CLng(riga("IDRIGA"))
                            Dim des As String = GetDescrizioneVisualizzata(CStr(riga("DESCRIZIONE")), True)
                            Dim qtaOLD As Decimal = CDec(riga("QUANTITA"))
                            Dim qtaNEW As Decimal = qtaOLD

                            Dim msg As String = "Impostare la quantità per l'articolo " & des
                            ' Both buffers are reset before each keypad so a value or cancel from
                            ' the previous row is never reused. The keypad writes its result back
                            ' into these fields.
                            _bufferTastierino = 0
                            _bufferAnnulloTastierino = False

                            With Me
                                'Quantità: SI -  Prezzo: NO

                                _tastNum = New TastierinoNumericoNEW(.ParentForm, msg, qtaOLD, False, True, False, 0, True)
                                _tastNum.ShowDialog()
                                _tastNum = Nothing

                                ' A cancel, or an entry of zero or less, keeps the old quantity.
                                ' For example, old 1 and typed 3 writes 3 and reloads. Old 2 and
                                ' typed 2 leaves the grid untouched and moves on to the next
                                ' flagged row.
                                If Not _bufferAnnulloTastierino Then
                                    If _bufferTastierino > 0 Then
                                        qtaNEW = _bufferTastierino
                                    End If
                                End If

                            End With
                            ' The flag is cleared even when the quantity stays the same, so each
                            ' flagged row is asked only once.
                            ResetFlagRichiestaQuantita(idriga)

                            If qtaNEW <> qtaOLD Then
                                WriteNewQuantita(idriga, qtaNEW)
                                ciclo = True
                                Exit For
                            End If
                        End If

                    Next
                End If

                'Se esco dal ciclo in questo istante, significa che la quantità non è stata modificata...e rimane pertanto invariata la situazione di ciclo=False
                If ciclo Then FillConto(_idCA)

            Loop While ciclo

        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


End Class
