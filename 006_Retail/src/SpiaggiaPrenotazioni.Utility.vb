' Utility code for the beach booking form, all working on the booking being edited in
' _structIMPEGNO. A booking is either reset for insertion or loaded through PrenotazioneSpiaggia,
' which locks the customer, merges the accessory bookings into a fresh accessory list, binds the
' controls and sets the calendars. The add methods append umbrella, cabin or site codes and then
' redraw the map. A saved booking can be handed on for account closing through the
' richiestaFormChiudiContoPressed event.
Imports ElriTor
Partial Public Class SpiaggiaPrenotazioni
    Inherits System.Windows.Forms.Form



#Region "Utility"
    '   Avvia form di replica della ricerca principale che fornisce l'elenco di 
    '   tutti gli impegni di prenotazione
    Private Sub _bnRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Try


            Dim CF As Retail.Z010_RicercaGeneralizzata
            ' Opens the generalized search with "IMPEGNI" and this form as owner, so the search
            ' can return a chosen booking here.
            CF = New Retail.Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "IMPEGNI", Values.ValueCallerToReturned.SpiaggiaPrenotazioni, Values.ModalityQuery.SpiaggiaPrenotazioni, "", Values.Applicativo.CRMRetail)
            CF.ShowDialog(Me)
            ' ShowDialog does not dispose a modal form on close, so it is disposed here.
            CF.Dispose()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Empties the booking being edited: no code (so saving inserts a new one), no customer or
    ''' objects, one day from today, and the calendars moved to that day.
    ''' </summary>
    Private Sub inizializzaStrutturaIMPEGNO()
        _structIMPEGNO = New ElriTor.CostantiSpiaggia.Prenotazione_Spiaggia
        _structIMPEGNO.Codice = ""
        _structIMPEGNO.InizioPrenotazione = Today
        _structIMPEGNO.FinePrenotazione = Today.AddDays(1)
        _calInizioPeriodo.SelectionStart = _structIMPEGNO.InizioPrenotazione
        ' The end calendar shows the last booked day, not FinePrenotazione, so a one-day booking
        ' has both calendars on today.
        _calFinePeriodo.SelectionStart = _structIMPEGNO.InizioPrenotazione
        _txtPerGiorni.Text = "1"
        ' the accessory strip: every accessory, none booked yet
        CaricaDinamicamenteMatricePrenotazioniAccessori()
    End Sub

    Public WriteOnly Property PrenotazioneSpiaggia() As ElriTor.CostantiSpiaggia.Prenotazione_Spiaggia
        Set(ByVal trovatoCodiceImpegno As ElriTor.CostantiSpiaggia.Prenotazione_Spiaggia)
            Try
                ' A booking whose Codice is Nothing is ignored and the form stays as it was.
                If Not IsNothing(trovatoCodiceImpegno.Codice) Then
                    ' Edit mode is set first: the customer box is locked and the account button is
                    ' shown.
                    Me.impostaModalitaForm(False)

                    _structIMPEGNO = trovatoCodiceImpegno
                    ' Accessories are merged before AssociaMatriceAiControlliAccessori copies them
                    ' to the controls.
                    Me.SincronizzaMatriceAccessoriConStrutturaGlobale(_structIMPEGNO.Accessori)
                    Me.AssociaMatriceAiControlliAccessori()
                    Me.ClienteSpiaggia = _structIMPEGNO.Cliente
                    Me._calInizioPeriodo.SelectionStart = _structIMPEGNO.InizioPrenotazione
                    ' FinePrenotazione is exclusive. A booking from day 10 with FinePrenotazione
                    ' on day 12 shows day 11 as its last day.
                    Me._calFinePeriodo.SelectionStart = _structIMPEGNO.FinePrenotazione.AddDays(-1)

                    Me.aggiornaMappa()

                End If

            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Reloads the full accessory list and keeps the booked values for each code found in the
    ''' argument. The argument keeps the array it was given before the reload, so matched entries
    ''' are copied over the fresh list and other codes stay as loaded.
    ''' </summary>
    Private Sub SincronizzaMatriceAccessoriConStrutturaGlobale(ByVal newMatricePrenotazioneAccessori As ElriTor.CostantiSpiaggia.PrenotazioneAccessorio_Spiaggia())
        'caricare la matrice delle prenotazioni affidatorie vuota
        Me.CaricaDinamicamenteMatricePrenotazioniAccessori()
        If Not IsNothing(_structIMPEGNO.Accessori) Then
            Dim a As Integer = 0
            Do While a <= UBound(_structIMPEGNO.Accessori, 1)
                Dim posizioneTrovato As Integer
                posizioneTrovato = Me.findAccessorioInMatricePrenotazioneAccessori(newMatricePrenotazioneAccessori, _structIMPEGNO.Accessori(a).CodiceAccessorio)
                If posizioneTrovato > -1 Then
                    _structIMPEGNO.Accessori(a) = newMatricePrenotazioneAccessori(posizioneTrovato)
                End If
                a = a + 1
            Loop
        End If
        newMatricePrenotazioneAccessori = _structIMPEGNO.Accessori
    End Sub
    ''' <summary>
    ''' Linear search by CodiceAccessorio that stops at the first match. A Nothing array gives -1.
    ''' </summary>
    Private Function findAccessorioInMatricePrenotazioneAccessori(ByVal matricePrenotazioneAccessori As ElriTor.CostantiSpiaggia.PrenotazioneAccessorio_Spiaggia(), ByVal codiceAccessorioToFind As String) As Integer
        'ritorna la posizione o -1 se non è stato trovato
        Dim posizione As Integer = -1

        If Not IsNothing(matricePrenotazioneAccessori) Then
            Dim a As Integer = 0
            Do While a <= UBound(matricePrenotazioneAccessori, 1)
                If matricePrenotazioneAccessori(a).CodiceAccessorio = codiceAccessorioToFind Then
                    posizione = a
                    Exit Do
                End If
                a = a + 1
            Loop
        End If

        Return posizione

    End Function
    ''' <summary>
    ''' True is insert mode: the customer can be picked and the account button is hidden. False is
    ''' edit mode: the customer is locked and the account button is shown. The button labels come
    ''' from _DG.
    ''' </summary>
    Private Sub impostaModalitaForm(ByVal inInserimento As Boolean)
        If inInserimento Then
            _grbCliente.Enabled = True
            _bnAnnulla.Text = Libreria_Impostazioni._DG("06110520")
            _bnInserisce.Text = Libreria_Impostazioni._DG("06110521")
            _btnAlConto.Visible = False

        Else
            _grbCliente.Enabled = False
            _bnInserisce.Text = Libreria_Impostazioni._DG("06110522")
            _bnAnnulla.Text = Libreria_Impostazioni._DG("06110523")
            _btnAlConto.Visible = True

        End If
    End Sub
    ''' <summary>
    ''' Codes are not checked for duplicates. The code goes into the last slot after
    ''' aggiungiElementoMatriceStringhe, and the map is redrawn so the pick shows at once.
    ''' </summary>
    Public Sub aggiungiOmbrellone(ByVal codiceOmbrellone As String)
        Me.aggiungiElementoMatriceStringhe(_structIMPEGNO.Ombrelloni)
        _structIMPEGNO.Ombrelloni(UBound(_structIMPEGNO.Ombrelloni)) = codiceOmbrellone

        Me.aggiornaMappa()
    End Sub
    ''' <summary>
    ''' Same pattern as aggiungiOmbrellone, for cabins.
    ''' </summary>
    Public Sub aggiungiCabina(ByVal codiceCabina As String)
        Me.aggiungiElementoMatriceStringhe(_structIMPEGNO.Cabine)
        _structIMPEGNO.Cabine(UBound(_structIMPEGNO.Cabine)) = codiceCabina

        Me.aggiornaMappa()
    End Sub
    ''' <summary>
    ''' Same pattern as aggiungiOmbrellone, for sites.
    ''' </summary>
    Public Sub aggiungiSito(ByVal codiceSito As String)
        Me.aggiungiElementoMatriceStringhe(_structIMPEGNO.Siti)
        _structIMPEGNO.Siti(UBound(_structIMPEGNO.Siti)) = codiceSito

        Me.aggiornaMappa()
    End Sub




    '------ TEMPORANEO
    Private Sub temporaneaAggiornaListBoxRiepilogo()

    End Sub
#End Region


#Region "secondo ricercaGeneralizzata"


    ''' <summary>
    ''' Handlers of the account-closing request get only the booking code.
    ''' </summary>
    Public Delegate Sub richiestaFormChiudiContoPressedEventHandler(ByVal codiceImpegno As String)

    Private Sub _btnAlConto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAlConto.Click
        Try
            ' Only a booking with a code can go to the account, so a new booking must be saved
            ' first.
            If _structIMPEGNO.Codice <> "" Then
                ' The form is hidden before the event is raised, so whatever the handler opens is
                ' not covered by it. It is closed only after the handler returns.
                Me.Visible = False
                RaiseEvent richiestaFormChiudiContoPressed(_structIMPEGNO.Codice)

                Me.Close()
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
#End Region


End Class
