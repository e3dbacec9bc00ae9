' Partial code of the main form that relays events and requests between the receipt control
' A012_Scontrino1 and the panels around it: free sale, touch map, split receipt, orders and
' article registry. Most public methods load a conto into A012_Scontrino1 with
' CaricaDatiContoAttivo before acting, so the conto shown as active changes as a side effect. The
' split toggle keeps the conto to return to in a static local, and the split panel's events call
' back into that same toggle. Every handler traps exceptions and reports them through
' MSG_ERR(TraceErr(...), True) instead of letting them reach the form.
Imports ElriTor.TastiFunzione
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.FunzioniDB
Imports ElriTor.DataBase
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.Values

Imports LibreriaRegistratori
Imports LibreriaRegistratori.RegistratoreFiscale
Imports LibreriaRegistratori.RegistratoreFiscale.DatiRegistratoreFiscale
Imports LibreriaRegistratori.DISPOSITIVO_SafePay

Partial Public Class A010_Principale
    Inherits System.Windows.Forms.Form

#Region "Dichiarazione evento"



#End Region
#Region "Gestione SplitScontrino"

    ''' <summary>
    ''' The flags and the article code are set before CallTxtCodArticoloKeyPress so the simulated
    ''' key press runs with them in place. The price is applied only after the article has been
    ''' entered. When chiudi is True the free-sale panel is hidden first.
    ''' </summary>
    Public Sub A017_VenditaLibera1_richiestaVendita(ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal codiceArticolo As String, ByVal chiudi As Boolean) Handles A017_VenditaLibera1.richiestaVendita
        Try
            If chiudi Then
                Me.A017_VenditaLibera1.Visible = False
            End If
            Me.A012_Scontrino1.nextArticleFreeSell = True
            Me.A012_Scontrino1.venditaDaVenditaReparti = True
            Me.A012_Scontrino1.CodiceArticolo = codiceArticolo
            Me.A012_Scontrino1.CallTxtCodArticoloKeyPress()
            Me.A012_Scontrino1.ImpostaPrezzoArticoloCorrente(prezzo)
            ' Quantity is overwritten only when it differs from 1. At 1 it keeps whatever the
            ' key-press path set.
            If quantita <> 1D Then
                Me.A012_Scontrino1.ImpostaQuantitaArticoloCorrente(quantita, False)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Gives input back to the receipt control with REFOCUS, then activates the form itself.
    ''' </summary>
    Public Sub A017_VenditaLibera1_restituisciFocus() Handles A017_VenditaLibera1.restituisciFocus
        Try
            Me.A012_Scontrino1.REFOCUS(Nothing, Nothing)
            Me.Activate()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Starts at -1, so a caller gets -1 when reading idContoAttuale throws.
    ''' </summary>
    Public Function SCONTRINO_GetIdContoAttivo() As Long
        Dim risultato As Long = -1
        Try
            risultato = Me.A012_Scontrino1.idContoAttuale
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
        Return risultato
    End Function
    Public Sub SCONTRINO_SetIdContoAttivo(ByVal idConto As Long)
        Try
            Me.A012_Scontrino1.idContoAttuale = idConto
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Thin pass-through that lets other code add an article to the active receipt by code and
    ''' quantity without touching A012_Scontrino1 directly.
    ''' </summary>
    Public Sub SCONTRINO_AggiuntaArticolo(ByVal codiceArticolo As String, ByVal quantitaArticolo As Decimal)
        Try
            Me.A012_Scontrino1.AggiuntaArticoloRemotaByCodiceArticolo(codiceArticolo, quantitaArticolo)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Closes the active conto by calling GestioneChiusuraDelConto with False.
    ''' </summary>
    Public Sub SCONTRINO_ChiusuraDelContoAttivo()
        Try
            Me.A012_Scontrino1.GestioneChiusuraDelConto(False)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Reuses the registry form when it is already open and brings it forward. A new one is opened
    ''' only when _formArticoliAnagrafica is Nothing.
    ''' </summary>
    Private Sub APRI_ANAGRAFICA_ARTICOLI_DA_ORDINI() Handles _formOrdini.ORDINI_APRI_ANAGRAFICA_ARTICOLI
        Try
            If Not IsNothing(_formArticoliAnagrafica) Then
                _formArticoliAnagrafica.BringToFront()
            Else
                OPEN_ArticoliAnagrafica()
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Same reuse rule as above: an existing orders form is brought forward rather than a second
    ''' one being opened.
    ''' </summary>
    Private Sub APRI_ORDINI_DA_ORDINI_FAST() Handles _formOrdiniFast.ORDINI_FAST_APRI_ORDINI
        Try
            If Not IsNothing(_formOrdini) Then
                _formOrdini.BringToFront()
            Else
                OPEN_Ordini()
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


#Region "Gestione Eventi MappaTouch"

    ''' <summary>
    ''' Leaving the touch map returns to the sale panel for users with MAIN_VENDITA permission. All
    ''' other users go to the registry panel.
    ''' </summary>
    Private Sub A180_MapTouch1_MAPTOUCH_Chiudi() Handles A180_MapTouch1.MAPTOUCH_Chiudi
        Try
            If _VG_UTENTE_permessi.MAIN_VENDITA Then
                Me.ImpostaPannelloDinamico(StatiPanDin.VENDITA)
            Else
                Me.ImpostaPannelloDinamico(StatiPanDin.ANAGRAFICHE)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Public Sub A180_MapTouch1_MAPTOUCH_Seleziona_Conto(ByVal numeroConto As Long) Handles A180_MapTouch1.MAPTOUCH_Seleziona_Conto
        Try
            If Not IsNothing(A012_Scontrino1) Then
                Me.A012_Scontrino1.CaricaDatiContoAttivo(numeroConto)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Order matters: the conto is loaded first, so resetting the customer to generic and the
    ''' cancellation both apply to numeroConto and not to the previously active conto.
    ''' </summary>
    Public Sub A180_MapTouch1_MAPTOUCH_Reset_Conto(ByVal numeroConto As Long) Handles A180_MapTouch1.MAPTOUCH_Reset_Conto
        Try
            If Not IsNothing(A012_Scontrino1) Then
                Me.A012_Scontrino1.CaricaDatiContoAttivo(numeroConto)
                Me.A012_Scontrino1.SetClienteGenerico(False, False)
                Me.A012_Scontrino1.CTRLREMOTO_CancellaConto()
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Passes an empty string as the second argument of InviaStampaProspetto.
    ''' </summary>
    Private Sub A180_MapTouch1_MAPTOUCH_Stampa_preconto(ByVal numeroConto As Long) Handles A180_MapTouch1.MAPTOUCH_Stampa_preconto
        Try
            If Not IsNothing(A012_Scontrino1) Then
                Me.A012_Scontrino1.InviaStampaProspetto(numeroConto, "")
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Public Sub A180_MapTouch1_MAPTOUCH_Seleziona_Cliente(ByVal codiceCliente As String) Handles A180_MapTouch1.MAPTOUCH_Seleziona_Cliente
        Try
            If Not IsNothing(A012_Scontrino1) Then
                Me.A012_Scontrino1.SetClienteCorrente(codiceCliente, True, False)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' A login request from the map runs the same handler as a click on _pbp_X06, with Nothing for
    ''' sender and arguments.
    ''' </summary>
    Private Sub A180_MapTocuh_MAPTOUCH_Richiesta_Login() Handles A180_MapTouch1.MAPTOUCH_Richiesta_Login
        Try
            Me._pbp_X06_Click(Nothing, Nothing)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Ignored without any message when _VG_GESTIONE_COPERTI_Attivo is False or the receipt control
    ''' is Nothing.
    ''' </summary>
    Public Sub SCONTRINO_ImpostaCoperti(ByVal numeroCopertiTOSET As Integer)
        Try
            If _VG_GESTIONE_COPERTI_Attivo AndAlso Not IsNothing(Me.A012_Scontrino1) Then
                Me.A012_Scontrino1.SincronizzaCopertiScontrino(numeroCopertiTOSET)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub
    ''' <summary>
    ''' Reads the total by making numeroConto the active conto, so after the call A012_Scontrino1
    ''' shows that conto. Returns 0 if the control is Nothing or loading throws.
    ''' </summary>
    Public Function GetTotaleConto(ByVal numeroConto As Long) As Decimal
        Dim risultato As Decimal = 0D
        Try
            If Not IsNothing(A012_Scontrino1) Then
                Me.A012_Scontrino1.CaricaDatiContoAttivo(numeroConto)
                risultato = Me.A012_Scontrino1.TOTCONTO
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
        Return risultato
    End Function

    Public Property Data() As System.DateTime
        Get
            Return _data
        End Get
        Set(ByVal value As System.DateTime)
            _data = value
        End Set
    End Property

    ''' <summary>
    ''' Toggles split mode. Opening loads a separate working conto, and closing reloads the conto
    ''' that was active before the split.
    ''' </summary>
    Private Sub _pbp_X07_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbp_X07.Click
        Try
            ' Static keeps its value between calls and is initialised to 1 only once. It is the
            ' conto restored when the split panel is closed.
            Static idContoAttuale As Long = 1
            If Not IsNothing(A012_Scontrino1) AndAlso A012_Scontrino1.Visible Then
                If Not (A018_SplitScontrino1.Visible) Then
                    idContoAttuale = Me.A012_Scontrino1.idContoAttuale
                    Me.A012_Scontrino1._MODESPLIT = True
                    Me.A012_Scontrino1._IDCONTOSPLIT = idContoAttuale
                    ' For example, active conto 12 loads 5000 and 6000 loads 8500. The boundary
                    ' falls between 5000, which loads 5000, and 5001, which loads 8500.
                    If idContoAttuale < 5001 Then
                        Me.A012_Scontrino1.CaricaDatiContoAttivo(5000)
                    Else
                        Me.A012_Scontrino1.CaricaDatiContoAttivo(8500)
                    End If
                    ' The split panel is given the original conto id, while the receipt now shows
                    ' the 5000 or 8500 conto.
                    Me.A018_SplitScontrino1.IDCONTO = idContoAttuale
                    Me.A018_SplitScontrino1.Visible = True
                    Me.A018_SplitScontrino1.BringToFront()
                Else
                    ' Closing turns split mode off before reloading, so the reload happens outside
                    ' split mode.
                    Me.A012_Scontrino1._MODESPLIT = False
                    Me.A012_Scontrino1.CaricaDatiContoAttivo(idContoAttuale)
                    Me.A018_SplitScontrino1.Visible = False
                End If
            End If
            ' Runs in both branches and also when the receipt is hidden, outside the visibility
            ' check.
            Me.A012_Scontrino1.REFOCUS(Nothing, Nothing)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#Region "Gestione Split"
    Private Sub A018_SplitScontrino1_RILEGGICONTO(ByVal idContoDaRileggere As Long) Handles A018_SplitScontrino1.RILEGGICONTO
        Try
            If Not IsNothing(A012_Scontrino1) Then
                Me.A012_Scontrino1.CaricaDatiContoAttivo(idContoDaRileggere)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Reuses the toggle. While the split panel is showing, this takes the closing branch and
    ''' restores the saved conto.
    ''' </summary>
    Private Sub A018_SplitScontrino1_ULTIMOCONTO() Handles A018_SplitScontrino1.ULTIMOCONTO
        Try
            Me._pbp_X07_Click(Nothing, Nothing)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Change notification in the other direction: when the receipt asks, the split panel refreshes
    ''' itself with AGGIORNA.
    ''' </summary>
    Private Sub A012_Scontrino1_RILEGGICONTOSPLIT() Handles A012_Scontrino1.RILEGGICONTOSPLIT
        Try
            If Not IsNothing(A018_SplitScontrino1) Then
                Me.A018_SplitScontrino1.AGGIORNA()
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region
#Region "Gestione Magazzino"
    ''' <summary>
    ''' Handles the same request from two sources. It stops early without the TASTO_ARTICOLI
    ''' permission. If Pulsante_01 reports active, the registry form is opened, otherwise the
    ''' existing one is brought forward.
    ''' </summary>
    Private Sub ApriAnagraficaProdotto_REMOTA(ByVal codiceProdotto As String) Handles _formSituazioneArticoli.richiestaAperturaRemotaAnagraficaProdotto, A013_Touch1.richiestaAperturaRemotaAnagraficaProdotto
        Try
            If Not _VG_UTENTE_permessi.TASTO_ARTICOLI Then Exit Sub
            Me.ImpostaPannelloDinamico(StatiPanDin.ARTICOLI)
            If Me.GetPulsanteAttivo(PulsantiPanDin.Pulsante_01) Then
                OPEN_ArticoliAnagrafica()
            Else
                Me._formArticoliAnagrafica.BringToFront()
            End If
            ' If the lookup fails, GetArticoloFromCode returns Nothing and that is what gets
            ' assigned.
            Me._formArticoliAnagrafica.Articolo = GetArticoloFromCode(codiceProdotto)
            Me._formArticoliAnagrafica._bnQta.Enabled = True
            Me._formArticoliAnagrafica._bnArtFornitore.Enabled = True
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a temporary Z010_RicercaGeneralizzata only to use its GetArticoloFromCode, and
    ''' returns Nothing when construction or lookup throws.
    ''' </summary>
    Private Function GetArticoloFromCode(ByVal code As String) As Article
        Dim risultato As Article = Nothing
        Try
            Dim formRicerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0D, 0D, "", Nothing, Nothing, "", Nothing)
            Try
                risultato = formRicerca.GetArticoloFromCode(code)
            Finally
                formRicerca.Dispose()
                formRicerca = Nothing
            End Try
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
        Return risultato
    End Function

#End Region
#Region "Gestione Articoli Composti"
    Private Sub _formArticoliAnagrafica_AperturaFormArticoliComposti(ByVal codiceArticoloComposto As String) Handles _formArticoliAnagrafica.AperturaFormArticoliComposti
        Try
            ' The composite-articles form is opened only when Pulsante_03 reports active.
            ' Otherwise the form already present is reused.
            If Me.GetPulsanteAttivo(PulsantiPanDin.Pulsante_03) Then
                Me.ImpostaPannelloDinamico(StatiPanDin.ARTICOLI)
                Me.OPEN_ArticoliComposti()
            End If
            ' Covers the case where the form is neither open nor created by the step above. The
            ' parent article is then not set.
            If Not IsNothing(Me._formArticoliComposti) Then
                Me._formArticoliComposti.ArticoloCompostoPadreByCode = codiceArticoloComposto
                Me._formArticoliComposti.BringToFront()
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region
    Private Sub _btnTEST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnTEST.Click
        SafePay_SIMULA_ADD(1050)
    End Sub

End Class
