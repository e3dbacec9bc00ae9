Imports ElriTor
Partial Public Class A180_MapTouch
    Inherits System.Windows.Forms.UserControl

    Private Sub A180_MapTouch_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles _CTRLTouch.SizeChanged
        Try
            ' Buttons are laid out again only when a group is displayed.
            If _gruppoVisualizzato <> 0 Then
                CaricaPulsantiGruppo(_gruppoVisualizzato)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Restituisce o imposta il valore che determina se il layout della grid ha la modifica utente attiva o meno
    ''' </summary>
    Private Property MODALITAFUNZIONAMENTO() As Boolean
        Get
            Return _modalitaProgrammazione
        End Get
        Set(ByVal Value As Boolean)
            _modalitaProgrammazione = Value
            ' Keeps the local flag and the map control in step. Writing _modalitaProgrammazione
            ' directly would leave the control in the other mode.
            _CTRLTouch.MODALITAFUNZIONAMENTO = _modalitaProgrammazione
        End Set
    End Property

#Region "GESTIONE GRUPPI TOUCH"

    ''' <summary>
    ''' Vado a caricare, dal DB, la matrice dei nomi dei gruppi e carico anche in memoria qual'è il gruppo predefinito.
    ''' Il gruppo [ZERO] indica che la matrice è vuota e non si possono gestire i pulsanti del TOUCH.
    ''' Dopo aver memorizzato la matrice gruppi aggiorno la visualizzazione dei gruppi
    ''' </summary>
    Private Sub CaricaMatriceGruppiTouch()
        Try
            _DT_GruppiTouch = Get_DT_GruppiTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione)

            Dim iB As Byte
            Dim nomeGruppo As String
            Dim numeroGruppo As Byte                               'Variabile di lavoro per leggere il numero gruppo
            ' Reset first so that, with no flagged row, no group shows the default colour.
            _gruppoPredefinito = 0
            ' Writes slots 0 to 30, so the array needs an upper bound of at least 30. Slot 0 stays
            ' blank and means "no group".
            For iB = 0 To 30
                _matriceGruppi(iB) = ""
            Next
            If Not IsNothing(_DT_GruppiTouch) Then
                For Each dr As DataRow In _DT_GruppiTouch.Rows
                    ' Column 2 must read "True" or "False"; a null value makes Parse throw. If
                    ' several rows are flagged, the last one read becomes the default.
                    If Boolean.Parse(dr(2).ToString) Then
                        _gruppoPredefinito = Byte.Parse(dr(0).ToString)
                    End If
                    numeroGruppo = Byte.Parse(dr(0).ToString)    'Vado a leggere l'indice di gruppo
                    nomeGruppo = dr(1).ToString                  'Vado a leggere il nome del gruppo
                    ' A group number above the array bound throws. The catch then skips the
                    ' remaining rows and the display refresh.
                    _matriceGruppi(numeroGruppo) = nomeGruppo   'Memorizzo il nome gruppo nell'indice associato
                Next
            End If

            ' The matrix holds up to 30 names, but only groups 1 to 8 have a button.
            AggiornaVisualizzazioneGruppi()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Vado ad aggionare la visualizzazione , sul TOUCH, dello stato dei gruppi e dei relativi pulsanti
    ''' </summary>
    Private Sub AggiornaVisualizzazioneGruppi()
        Try
            AggiornaVisualizzazioneGruppo(_GRUPPO01, 1)
            AggiornaVisualizzazioneGruppo(_GRUPPO02, 2)
            AggiornaVisualizzazioneGruppo(_GRUPPO03, 3)
            AggiornaVisualizzazioneGruppo(_GRUPPO04, 4)
            AggiornaVisualizzazioneGruppo(_GRUPPO05, 5)
            AggiornaVisualizzazioneGruppo(_GRUPPO06, 6)
            AggiornaVisualizzazioneGruppo(_GRUPPO07, 7)
            AggiornaVisualizzazioneGruppo(_GRUPPO08, 8)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Vado ad aggionare la visualizzazione , sul TOUCH, di 1 solo gruppo in base alla matrice dei nomi in memoria
    ''' </summary>
    Private Sub AggiornaVisualizzazioneGruppo(ByVal btnGruppo As PictureBoxPlusCheckedTextTimer, ByVal gruppoAssociato As Byte)
        Try
            With btnGruppo
                .T3_FONTCOLOR = IIf(_gruppoPredefinito = gruppoAssociato, colore_predefinito, colore_nonselezionato)
                .T4_FONTCOLORCHECKED = colore_selezionato
                .A8_TESTO = _matriceGruppi(gruppoAssociato)
                .A9_TESTOCHECKED = _matriceGruppi(gruppoAssociato)
                ' With _gruppoVisualizzato at 0 no group button is checked.
                .Checked = _gruppoVisualizzato = gruppoAssociato
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region

#Region "GESTIONE PULSANTIERA TOUCH"

    ''' <summary>
    ''' Nel caso in cui, ad es., un cameriere stia gestendo i gruppi e i pulsanti della map 
    ''' vado ad aggiornare la visualizzazione anche in caso di modifiche fatte da un altro utente
    ''' </summary>
    Private Function DatiPulsantiGruppoCambiati() As Boolean
        Dim toRet As Boolean = False
        Try
            ' Costs one extra query per tick, comparing the fresh table with the copy taken at the
            ' last load.
            If Not dataTablesAreEqual(_buffer_DT_PulsantiTouch, Get_DT_PulsantiTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, _gruppoVisualizzato)) Then
                toRet = True
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
        Return toRet
    End Function
    ''' <summary>
    ''' Carico tutti i pulsanti di tavoli/consegne del gruppo selezionato dal DB e li visualizzo sulla Map Touch
    ''' </summary>
    ''' <param name="gruppo">Numero gruppo da Caricare</param>
    Private Sub CaricaPulsantiGruppo(ByVal gruppo As Byte)
        Try
            'Disabilito il timer che mi aggiorna il valore dei contatori del clock (per evitare comportamento strani del timer sulla Map Touch)
            _timerAggiorna.Enabled = False

            'Vado a caricare i pulsanti del gruppo indicato nella PulsantieraTouch
            Dim dt As DataTable = Get_DT_PulsantiTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, gruppo)
            ' Kept as a separate copy so the comparison on each tick is against the table as last
            ' loaded.
            _buffer_DT_PulsantiTouch = dt.Copy

            ' Clears the old buttons before adding, otherwise buttons from the previous group
            ' would remain.
            _CTRLTouch.PULSANTI_CLEAR()
            'Pulisco la memoria
            If Not GestioneMemoria.Clean_GC Then Throw New Exception(ERROR_CLEAR_HM)

            ' One PULSANTE is reused for every row. Every field is assigned on each pass so no
            ' value carries over from the previous row.
            Dim pulsante As New MapTouch.PULSANTE
            If Not IsNothing(dt) Then
                For Each dr As DataRow In dt.Rows
                    pulsante.label1 = ""
                    ' Column order is fixed by the stored procedure result: 0 posX, 1 posY, 2
                    ' tipoTavolo, 4 numeroConto, 5 name.
                    pulsante.label2 = dr(5) 'nome tavolo/consegna
                    pulsante.label3 = ""
                    pulsante.label4 = ""
                    pulsante.clockNumber = 0
                    pulsante.tipoTavolo = Byte.Parse(dr(2).ToString)
                    pulsante.postiOccupati = 0
                    pulsante.selezionato = False
                    pulsante.statoTavolo = 0
                    pulsante.numeroConto = Long.Parse(dr(4).ToString)
                    pulsante.codiceCliente = ""
                    pulsante.posX = Integer.Parse(dr(0).ToString)
                    pulsante.posY = Integer.Parse(dr(1).ToString)
                    _CTRLTouch.PULSANTI_ADD(pulsante)
                Next
            End If

            'Aggiorno lo stato dei pulsanti 
            AggiornaStatoPulsanti()

            'Riabilito il timer dopo aver disegnato tutti i pulsanti della map sulla map Touch
            _timerAggiorna.Enabled = True

        Catch ex As Exception
            _timerAggiorna.Enabled = True
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Vado ad aggiornare lo stato dei pulsanti dei Tavoli, dei clock e del colore dei tavoli TOUCH in funzione dei dati recuperati dal DB/Servizio WEB
    ''' </summary>
    Private Sub _timerAggiorna_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _timerAggiorna.Tick
        Try
            ' Static keeps the counter between ticks. Totals mode lasts five ticks (5 down to 0),
            ' and the sixth tick turns it off before the refresh.
            Static Numero As Integer = 5
            If Me.Visible Then
                If _modalitaTotaleConti Then
                    If Numero > 0 Then
                        Numero -= 1
                    Else
                        _modalitaTotaleConti = False
                        Numero = 5
                    End If
                Else
                    Numero = 5
                End If
                ' Reload before the state update so newly loaded buttons receive their state in
                ' the same tick.
                If DatiPulsantiGruppoCambiati() Then
                    CaricaPulsantiGruppo(_gruppoVisualizzato)
                End If
                AggiornaStatoPulsanti()
                AggiornaStatoGruppi()
            Else
                ' A hidden map ends totals mode and resets the counter, so the next display starts
                ' a full five-tick window. No database queries run while hidden.
                _modalitaTotaleConti = False
                Numero = 5
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Vado a recuperare dal DB/Servizio WEB lo stato della PulsantieraTouch 
    ''' </summary>
    Private Sub AggiornaStatoPulsanti()
        Try
            Dim dt As DataTable = Get_DT_StatoPulsantiTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, _prenotazioniDAL, _prenotazioniAL)

            'GESTIONE TOTALI CONTI DA SCONTRINO
            'Vado a verificare lo stato dei tavoli per inserire log eventuali totali conto da scontrino!
            If _modalitaTotaleConti Then
                Dim statoTavolo As Integer = 0
                For I As Integer = 0 To dt.Rows.Count - 1
                    statoTavolo = CInt(dt.Rows(I)(5))
                    ' Only states 2 and 3 get a total in column 2, for example 12.5 becomes "12.50
                    ' €", with the decimal separator taken from the current culture. All other
                    ' rows are blanked so a stale total is not shown.
                    If statoTavolo = 3 Or statoTavolo = 2 Then
                        dt.Rows(I)(2) = Format$(GetTotaleContoDaScontrino(dt.Rows(I)(0)), "0.00") & " " & ChrW(&H20AC)
                    Else
                        dt.Rows(I)(2) = ""
                    End If
                Next
                ' Raised on every refresh while totals mode is on, not once per mode change.
                RaiseEvent MAPTOUCH_Seleziona_Conto(1)
            End If

            ' Receives the table whether or not totals mode rewrote column 2.
            _CTRLTouch.AGGIORNA_PROPRIETA(dt)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Vado a recuperare dal DB/Servizio WEB lo stato dei gruppi da visualizzare in relazione alle prenotazioni in essere
    ''' </summary>
    Private Sub AggiornaStatoGruppi()
        Try
            Dim dt As DataTable = Get_DT_StatoGruppiTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, _prenotazioniDAL, _prenotazioniAL)
            Dim numeroGruppo As Integer
            Dim abilitaIGruppi(8) As Boolean
            For I As Integer = 0 To dt.Rows.Count - 1
                numeroGruppo = CInt(dt.Rows(I)(0))
                ' Numbers outside 1 to 8 are ignored, so they never index past abilitaIGruppi(8).
                If numeroGruppo > 0 And numeroGruppo < 9 Then abilitaIGruppi(numeroGruppo) = True
            Next
            ' In VB True converts to -1 (all bits set), so True And (Bold Or Italic) keeps both
            ' bits (3), and False gives 0 (Regular). Groups with matching rows therefore show in
            ' bold italic and the rest in regular.
            _GRUPPO01.T1_FONT = New Font(_GRUPPO01.T1_FONT, CType(abilitaIGruppi(1) And (FontStyle.Bold Or FontStyle.Italic), FontStyle))
            _GRUPPO02.T1_FONT = New Font(_GRUPPO02.T1_FONT, CType(abilitaIGruppi(2) And (FontStyle.Bold Or FontStyle.Italic), FontStyle))
            _GRUPPO03.T1_FONT = New Font(_GRUPPO03.T1_FONT, CType(abilitaIGruppi(3) And (FontStyle.Bold Or FontStyle.Italic), FontStyle))
            _GRUPPO04.T1_FONT = New Font(_GRUPPO04.T1_FONT, CType(abilitaIGruppi(4) And (FontStyle.Bold Or FontStyle.Italic), FontStyle))
            _GRUPPO05.T1_FONT = New Font(_GRUPPO05.T1_FONT, CType(abilitaIGruppi(5) And (FontStyle.Bold Or FontStyle.Italic), FontStyle))
            _GRUPPO06.T1_FONT = New Font(_GRUPPO06.T1_FONT, CType(abilitaIGruppi(6) And (FontStyle.Bold Or FontStyle.Italic), FontStyle))
            _GRUPPO07.T1_FONT = New Font(_GRUPPO07.T1_FONT, CType(abilitaIGruppi(7) And (FontStyle.Bold Or FontStyle.Italic), FontStyle))
            _GRUPPO08.T1_FONT = New Font(_GRUPPO08.T1_FONT, CType(abilitaIGruppi(8) And (FontStyle.Bold Or FontStyle.Italic), FontStyle))

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Recupera il totale del conto partendo dal numero tavolo da ConsoleIxnedor
    ''' </summary>
    ''' <param name="nomeTavolo">Usato per recuperare il totale del conto associato al tavolo</param>
    Private Function GetTotaleContoDaScontrino(ByVal nomeTavolo As String) As Decimal
        GetTotaleContoDaScontrino = 0.0
        Try
            Dim numeroConto As Long = Get_NumeroContoByNomeTavolo(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, nomeTavolo)
            ' Account numbers of 5000 or less return 0 without asking the parent. The parent must
            ' be an A010_Principale, otherwise the cast fails and 0 is returned after the error
            ' message.
            If numeroConto > 5000 Then GetTotaleContoDaScontrino = DirectCast(Me.Parent, A010_Principale).GetTotaleConto(numeroConto)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Gestione della selezione del gruppo visualizzato nella Map Touch
    ''' </summary>
    ''' <param name="longClick">Gestione del pulsante gruppo in modalità prenuta sul TOUCH</param>
    ''' <remarks>LONGCLICK: In modalità programmazione apre la pagina A181_MapTouch_GestioneGruppo
    ''' ALTRIMENTI sul TOUCH imposta il GRUPPO come predefinito.</remarks>
    Private Sub GRUPPO_CLICKPLUS(ByVal sender As System.Object, ByVal e As System.EventArgs, ByVal longClick As Boolean) Handles _GRUPPO01.ClickPlus, _GRUPPO02.ClickPlus, _GRUPPO04.ClickPlus, _GRUPPO03.ClickPlus, _GRUPPO08.ClickPlus, _GRUPPO07.ClickPlus, _GRUPPO06.ClickPlus, _GRUPPO05.ClickPlus
        Try
            ' Takes characters 8–9 of the control name, so "_GRUPPO05" gives "05", which is group
            ' 5. Renaming a group button breaks this mapping, or makes CByte throw.
            Dim gruppoTouchSelezionato As Byte = CByte(Mid$(DirectCast(sender, Control).Name, 8, 2))
            If _modalitaProgrammazione Then
                If longClick Then
                    Dim frm As New A181_MapTouch_GestioneGruppo(Me, Nothing, 0, 0, gruppoTouchSelezionato, _matriceGruppi(gruppoTouchSelezionato), _gruppoPredefinito = gruppoTouchSelezionato, _gruppoVisualizzato)
                    frm.ShowDialog(Me)
                    CaricaMatriceGruppiTouch()
                    'Se abbiamo eliminato il gruppo oppure lo abbiamo creato allora devo aggiornare 
                    If _matriceGruppi(_gruppoVisualizzato) = "" Then
                        _gruppoVisualizzato = 0
                        AggiornaVisualizzazioneGruppi()
                        CaricaPulsantiGruppo(_gruppoVisualizzato)
                    End If
                Else
                    ' In programming mode a tap on an empty slot opens the dialog to create a
                    ' group. The new group is shown only if it now has a name, so cancelling
                    ' leaves the view unchanged.
                    If _matriceGruppi(gruppoTouchSelezionato) <> "" Then
                        _gruppoVisualizzato = gruppoTouchSelezionato
                        AggiornaVisualizzazioneGruppi()
                        CaricaPulsantiGruppo(gruppoTouchSelezionato)
                    Else
                        Dim frm As New A181_MapTouch_GestioneGruppo(Me, Nothing, 0, 0, gruppoTouchSelezionato, _matriceGruppi(gruppoTouchSelezionato), _gruppoPredefinito = gruppoTouchSelezionato, _gruppoVisualizzato)
                        frm.ShowDialog(Me)
                        CaricaMatriceGruppiTouch()

                        'Se abbiamo associato un gruppo alla matrice allora visualizziamo i pulsanti dello stesso
                        If _matriceGruppi(gruppoTouchSelezionato) <> "" Then
                            _gruppoVisualizzato = gruppoTouchSelezionato
                            AggiornaVisualizzazioneGruppi()
                            CaricaPulsantiGruppo(gruppoTouchSelezionato)
                        End If
                    End If
                End If
            Else
                ' Outside programming mode, taps on empty slots do nothing.
                If _matriceGruppi(gruppoTouchSelezionato) <> "" Then
                    If longClick Then
                        ' Skips the database write when the group is already the default.
                        If _gruppoPredefinito <> gruppoTouchSelezionato Then
                            'Aggiorno il gruppo predefinito sul TOUCH
                            Set_GruppoTouch_predefinito(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, gruppoTouchSelezionato)
                            _gruppoPredefinito = gruppoTouchSelezionato
                            AggiornaVisualizzazioneGruppi()
                        End If
                    Else
                        _gruppoVisualizzato = gruppoTouchSelezionato
                        AggiornaVisualizzazioneGruppi()
                        CaricaPulsantiGruppo(gruppoTouchSelezionato)
                    End If
                End If
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _CTRLTouch_PULSANTE_SPOSTATO(pulsanteNew As MapTouch.PULSANTE, oldX As Byte, oldY As Byte) Handles _CTRLTouch.PULSANTE_SPOSTATO
        Try
            ' oldX and oldY, together with the displayed group, identify the row to update. Values
            ' outside 0 to 255 make CByte throw, and then the row is not updated.
            Update_PulsanteTouch(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, Me._gruppoVisualizzato, oldX, oldY, pulsanteNew.tipoTavolo, CByte(pulsanteNew.postiOccupati), pulsanteNew.numeroConto, pulsanteNew.label2, CByte(pulsanteNew.posX), CByte(pulsanteNew.posY))
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    Private Sub _CTRLTouch_MAGIC_SCROLL(ByVal direzione As Byte) Handles _CTRLTouch.MAGIC_SCROLL
        Try
            ' Scrolling needs a starting group. With none displayed, swipes are ignored.
            If _gruppoVisualizzato = 0 Then Exit Sub

            Select Case direzione
                Case 0, 2
                    'La logica di questo scroll prevede di effettuare le scroll partendo dal gruppo visualizzato e 
                    'scendere fino ad 01
                    'Se l'ultimo gruppo trovato allora vado a cercare il nuovo gruppo partendo da 30 e scendendo fino al gruppo visualizzato
                    For I As Integer = _gruppoVisualizzato - 1 To 1 Step -1
                        ' With groups 2, 5 and 9 named and 5 displayed, direction 0 goes to 2.
                        ' From 2 it wraps to 9. If only the displayed group is named, nothing
                        ' changes.
                        If _matriceGruppi(I) <> "" Then
                            _gruppoVisualizzato = I
                            AggiornaVisualizzazioneGruppi()
                            CaricaPulsantiGruppo(I)
                            Exit Sub
                        End If
                    Next
                    'Se non abbiamo trovato il gruppo sopra allora vado a cercare verso il basso partendo dall'ultimo utilizzato
                    For I As Integer = 30 To _gruppoVisualizzato + 1 Step -1
                        If _matriceGruppi(I) <> "" Then
                            _gruppoVisualizzato = I
                            AggiornaVisualizzazioneGruppi()
                            CaricaPulsantiGruppo(I)
                            Exit Sub
                        End If
                    Next
                Case 1, 3
                    'La logica di questo scroll prevede di effettuare le scroll partendo dal gruppo visualizzato e 
                    'salire fino a 30
                    'Se l'ultimo gruppo trovato allora vado a cercare il nuovo gruppo partendo da 1 e salendo fino al gruppo visualizzato
                    For I As Integer = _gruppoVisualizzato + 1 To 30
                        ' With groups 2, 5 and 9 named and 9 displayed, direction 1 wraps to 2.
                        If _matriceGruppi(I) <> "" Then
                            _gruppoVisualizzato = I
                            AggiornaVisualizzazioneGruppi()
                            CaricaPulsantiGruppo(I)
                            Exit Sub
                        End If
                    Next
                    'Se non abbiamo trovato il gruppo sotto allora vado a cercare verso l'alto partendo dall'ultimo utilizzato
                    For I As Integer = 1 To _gruppoVisualizzato - 1
                        If _matriceGruppi(I) <> "" Then
                            _gruppoVisualizzato = I
                            AggiornaVisualizzazioneGruppi()
                            CaricaPulsantiGruppo(I)
                            Exit Sub
                        End If
                    Next

            End Select
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Gestione dell'inserimento/modifica di un pulsante
    ''' </summary>
    ''' <param name="inAggiornamento">TRUE: sto modificando il pulsante associato nella posizione X/Y</param>
    Private Sub _CTRLTouch_INSERISCI_MODIFICA_PULSANTE(ByVal inAggiornamento As Boolean, ByVal pulsante As MapTouch.PULSANTE, ByVal forma_01_OK As Boolean, ByVal forma_02_OK As Boolean, ByVal forma_03_OK As Boolean, ByVal forma_04_OK As Boolean, ByVal forma_05_OK As Boolean, ByVal forma_06_OK As Boolean, ByVal forma_07_OK As Boolean, ByVal forma_08_OK As Boolean, ByVal forma_09_OK As Boolean, ByVal forma_10_OK As Boolean, ByVal forma_11_OK As Boolean, ByVal forma_12_OK As Boolean, ByVal forma_13_OK As Boolean, ByVal forma_14_OK As Boolean) Handles _CTRLTouch.INSERISCI_MODIFICA_PULSANTE
        Try
            ' A button must belong to a group, so with none displayed the dialog is not opened.
            If _gruppoVisualizzato <> 0 Then
                Dim frm As New A182_MapTouch_GestionePulsante(Me, Nothing, 0, 0, _gruppoVisualizzato, inAggiornamento, pulsante, forma_01_OK, forma_02_OK, forma_03_OK, forma_04_OK, forma_05_OK, forma_06_OK, forma_07_OK, forma_08_OK, forma_09_OK, forma_10_OK, forma_11_OK, forma_12_OK, forma_13_OK, forma_14_OK)
                frm.ShowDialog(Me)
                ' Always reloads after the dialog closes, whether or not anything was saved.
                CaricaPulsantiGruppo(_gruppoVisualizzato)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _CTRLTouch_PULSANTE_CLICK(pulsante As MapTouch.PULSANTE) Handles _CTRLTouch.PULSANTE_CLICK
        Try


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _CTRLTouch_PULSANTE_DOUBLECLICK() Handles _CTRLTouch.PULSANTE_DOUBLECLICK
        Try
            ' The handler receives Nothing for sender and e, so it must not rely on them.
            _pbp_T02_Click(Nothing, Nothing)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#Region "Comandi DB GRUPPI TOUCH"
    ''' <summary>
    ''' Recupera il datatable contenente i Gruppi del TOUCH (es. RISTORANTE, PIZZERIA). La matrice  è utilizzata
    ''' per configurare la pulsantiera TOUCH
    ''' </summary>
    Private Function Get_DT_GruppiTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String) As DataTable
        Dim toRet As New DataTable("GRUPPI_TOUCH")
        Dim _cn As New SqlClient.SqlConnection
        Try
            Dim parKEYS(1) As SqlClient.SqlParameter
            _cn.ConnectionString = getStringConnection(Values.Applicativo.Touch)

            _cn.Open()
            ' Callers pass the keys uppercased, and the keys are sent as fixed 3-character NChar.
            parKEYS(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            parKEYS(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)

            FillDataTableBySPInTransazione(_cn, Nothing, "SP_MAP_TOUCH_G_SELECT_GRUPPI", parKEYS, toRet)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' Runs on both success and failure, so the connection is always released.
            DestroyConnection(_cn)
        End Try
        ' On failure this returns the empty named table, not Nothing, so callers see zero rows.
        Return toRet
    End Function
    ''' <summary>
    ''' Vado a settare l'attributo PREDEFINITO al gruppoSelezionato e lo tolgo dagli altri gruppi della postazione
    ''' </summary>
    Private Sub Set_GruppoTouch_predefinito(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal numeroGruppo As Byte)
        Dim _cn As New SqlClient.SqlConnection
        Try
            Dim parKEYS() As SqlClient.SqlParameter
            _cn.ConnectionString = getStringConnection(Values.Applicativo.Touch)
            _cn.Open()
            ReDim parKEYS(2)
            parKEYS(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            parKEYS(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            ' TinyInt matches the Byte range 0 to 255.
            parKEYS(2) = GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            EseguiSPInTransazione(_cn, Nothing, "SP_MAP_TOUCH_G_SET_PREDEFINITO", parKEYS, 0)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(_cn)
        End Try
    End Sub
#End Region

End Class
