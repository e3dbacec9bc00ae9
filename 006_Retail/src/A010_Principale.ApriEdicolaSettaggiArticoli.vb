' Opens the newsstand, secondary-registry, print, settings, article and document sub-forms from
' the main form, and each public routine here opens one sub-form. Each routine follows the same
' order: a gate on a module flag, the product version or a user permission, then a wait cursor and
' suspended layout. Next it sets this form's indexed flag for the matching panel state and button
' to False, builds the sub-form with this form passed twice and two zero decimals, and makes it
' visible. On an exception the same flag is set back to True, layout is resumed, and the text
' built by TraceErr is shown through VisualizzazioneMessaggi.MSG_ERR. Each sub-form is kept in a
' field of this class, so calling a routine again replaces the reference held there.
Imports ElriTor

Partial Public Class A010_Principale
    Inherits System.Windows.Forms.Form

#Region " EDICOLA "
    ''' <summary>
    ''' Unlike the other routines, this one puts the layout resume and the cursor reset in an inner
    ''' Finally block, so they run whether the sub-form opens or throws. The outer Catch then only
    ''' restores the button flag and reports the error, and needs no ResumeLayout of its own.
    ''' </summary>
    Public Sub OPEN_EdicolaDistribuzione()
        Try
            ' When the newsstand module is off, an info message is shown and the routine returns
            ' before the cursor or layout is touched, so there is nothing to undo.
            If Not _Mod_EDICOLA Then VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True) : Exit Sub

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()
            Try
                ' Cleared before the sub-form is built. If construction or showing throws, the
                ' Finally runs first and then the outer Catch sets this flag back to True, so a
                ' failed open leaves it True.
                Me(StatiPanDin.EDICOLA, PulsantiPanDin.Pulsante_03) = False
                _formEdicolaDistribuzione = New A052_EdicolaDistribuzione(Me, Me, 0D, 0D)
                _formEdicolaDistribuzione.Visible = True

                ' ResumeLayout runs after the sub-form has been constructed and shown, or has failed
                ' to be, so the main form lays itself out once instead of once per change.
            Finally
                Me.ResumeLayout()
                Cursor.Current = Cursors.Default
            End Try
        Catch ex As Exception : Me(StatiPanDin.EDICOLA, PulsantiPanDin.Pulsante_03) = True : VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the distribution routine, but the resume is written inline: at the end of the
    ''' Try on success, and again in the Catch on failure. It also switches the dynamic panel to
    ''' DISATTIVO before opening, which the distribution routine does not do.
    ''' </summary>
    Public Sub OPEN_EdicolaImportazioneRalretor()
        Try
            If Not _Mod_EDICOLA Then VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True) : Exit Sub
            ' Runs after the module check and before the wait cursor, so a blocked call shows only
            ' the info message and leaves the panel state unchanged.
            ImpostaPannelloDinamico(StatiPanDin.DISATTIVO)

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.EDICOLA, PulsantiPanDin.Pulsante_04) = False
            _formEdicolaImportazioneRalretor = New A053_EdicolaImportazioniRalretor(Me, Me, 0D, 0D)
            _formEdicolaImportazioneRalretor.Visible = True

            ' Reached only when the sub-form was created and shown. An exception after
            ' SuspendLayout jumps straight to the Catch, which repeats ResumeLayout so the suspend
            ' is still matched.
            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
        Catch ex As Exception : Me(StatiPanDin.EDICOLA, PulsantiPanDin.Pulsante_04) = True : Me.ResumeLayout() : VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region


#Region " ANAGRAFICHESECONDARIE "
    ''' <summary>
    ''' Blocked with an info message in the DMS version. Otherwise no permission is checked before
    ''' the banks form opens.
    ''' </summary>
    Public Sub OPEN_Banche()
        Try
            If _Versione = Versioni.DMS Then VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True) : Exit Sub

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.ANAGRAFICHESECONDARIE, PulsantiPanDin.Pulsante_01) = False
            _formBanche = New A060_Banche(Me, Me, 0D, 0D)
            _formBanche.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
        Catch ex As Exception : Me(StatiPanDin.ANAGRAFICHESECONDARIE, PulsantiPanDin.Pulsante_01) = True : Me.ResumeLayout() : VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Gated only by the user permission. When the permission is missing the routine returns
    ''' silently, with no message, unlike the version and module checks elsewhere that show
    ''' FUNZIONALITA_NON_PRESENTE.
    ''' </summary>
    Public Sub OPEN_Pagamenti()
        Try
            If Not _VG_UTENTE_permessi.TASTO_TIPIDIPAGAMENTO Then Exit Sub

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.ANAGRAFICHESECONDARIE, PulsantiPanDin.Pulsante_02) = False
            _formPagamenti = New A061_Pagamenti(Me, Me, 0D, 0D)
            _formPagamenti.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
        Catch ex As Exception : Me(StatiPanDin.ANAGRAFICHESECONDARIE, PulsantiPanDin.Pulsante_02) = True : Me.ResumeLayout() : VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Two gates in order: the DMS check shows a message, then the permission check exits silently.
    ''' A DMS user who also lacks the permission therefore sees the message, because the first gate
    ''' returns first.
    ''' </summary>
    Public Sub OPEN_Valute()
        Try
            If _Versione = Versioni.DMS Then VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True) : Exit Sub
            If Not _VG_UTENTE_permessi.TASTO_VALUTE Then Exit Sub

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.ANAGRAFICHESECONDARIE, PulsantiPanDin.Pulsante_03) = False
            _formValute = New A062_Valute(Me, Me, 0D, 0D)
            _formValute.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
        Catch ex As Exception : Me(StatiPanDin.ANAGRAFICHESECONDARIE, PulsantiPanDin.Pulsante_03) = True : Me.ResumeLayout() : VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Same two gates as the currencies routine, here with the TASTO_TURNI permission.
    ''' </summary>
    Public Sub OPEN_Turni()
        Try
            If _Versione = Versioni.DMS Then VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True) : Exit Sub
            If Not _VG_UTENTE_permessi.TASTO_TURNI Then Exit Sub

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            ' Each routine in this region clears and restores its own button index under the
            ' secondary-registry state, 01 to 05. Reusing an index would make two routines share
            ' one flag.
            Me(StatiPanDin.ANAGRAFICHESECONDARIE, PulsantiPanDin.Pulsante_04) = False
            _formTurni = New A063_Turni(Me, Me, 0D, 0D)
            _formTurni.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
        Catch ex As Exception : Me(StatiPanDin.ANAGRAFICHESECONDARIE, PulsantiPanDin.Pulsante_04) = True : Me.ResumeLayout() : VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Has no version, module or permission gate, so it opens for every user in every version.
    ''' </summary>
    Public Sub OPEN_Comuni()
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.ANAGRAFICHESECONDARIE, PulsantiPanDin.Pulsante_05) = False
            _formComuni = New A064_Comuni(Me, Me, 0D, 0D)
            _formComuni.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
        Catch ex As Exception : Me(StatiPanDin.ANAGRAFICHESECONDARIE, PulsantiPanDin.Pulsante_05) = True : Me.ResumeLayout() : VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region


#Region " STAMPE "
    ''' <summary>
    ''' Three steps come before the wait cursor: the DMS check with a message, the silent permission
    ''' check, and then the dynamic panel set to DISATTIVO. Only a call that passes both checks
    ''' changes the panel state.
    ''' </summary>
    Public Sub OPEN_StampeAnagrafiche()
        Try
            If _Versione = Versioni.DMS Then VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True) : Exit Sub
            If Not _VG_UTENTE_permessi.TASTO_STAMPE Then Exit Sub
            ImpostaPannelloDinamico(StatiPanDin.DISATTIVO)

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.STAMPE, PulsantiPanDin.Pulsante_01) = False
            _formStampeAnagrafiche = New A090_StampeAnagrafiche(Me, Me, 0D, 0D)
            _formStampeAnagrafiche.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
        Catch ex As Exception : Me(StatiPanDin.STAMPE, PulsantiPanDin.Pulsante_01) = True : Me.ResumeLayout() : VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens in every version, including DMS, as long as the statistics permission is set. Like the
    ''' other print routine, it deactivates the dynamic panel before building the form.
    ''' </summary>
    Public Sub OPEN_StampeStatistiche()
        Try
            If Not _VG_UTENTE_permessi.TASTO_STATISTICHE Then Exit Sub
            ImpostaPannelloDinamico(StatiPanDin.DISATTIVO)

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.STAMPE, PulsantiPanDin.Pulsante_02) = False
            _formStampeStatistiche = New A091_StampeStatistiche(Me, Me, 0D, 0D)
            _formStampeStatistiche.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
        Catch ex As Exception : Me(StatiPanDin.STAMPE, PulsantiPanDin.Pulsante_02) = True : Me.ResumeLayout() : VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region


#Region " SETTAGGI "
    ''' <summary>
    ''' Gated by the TASTO_REGISTRATORI permission. The sub-form constructor also receives
    ''' AppParameters.Postazione, passed after the two zero decimals.
    ''' </summary>
    Public Sub OPEN_DispositiviStampa()
        Try
            If Not _VG_UTENTE_permessi.TASTO_REGISTRATORI Then Exit Sub

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.SETTAGGI, PulsantiPanDin.Pulsante_01) = False
            _formDispositiviStampa = New A080_DispositiviStampa(Me, Me, 0D, 0D, AppParameters.Postazione)
            _formDispositiviStampa.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
        Catch ex As Exception : Me(StatiPanDin.SETTAGGI, PulsantiPanDin.Pulsante_01) = True : Me.ResumeLayout() : VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens without any gate, as does the biometric routine below. The settings buttons used in
    ''' this region are 01, 03, 04, 05 and 06.
    ''' </summary>
    Public Sub OPEN_ImpostazioniTouch()
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.SETTAGGI, PulsantiPanDin.Pulsante_03) = False
            _formImpostazioniTouch = New A082_ImpostazioniTouch(Me, Me, 0D, 0D)
            _formImpostazioniTouch.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
        Catch ex As Exception : Me(StatiPanDin.SETTAGGI, PulsantiPanDin.Pulsante_03) = True : Me.ResumeLayout() : VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' No version, module or permission check. Button 04 of the settings state is cleared here and
    ''' restored only on failure.
    ''' </summary>
    Public Sub OPEN_ImpronteBiometriche()
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.SETTAGGI, PulsantiPanDin.Pulsante_04) = False
            _formImpronteBiometriche = New A083_ImpronteBiometriche(Me, Me, 0D, 0D)
            _formImpronteBiometriche.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
        Catch ex As Exception : Me(StatiPanDin.SETTAGGI, PulsantiPanDin.Pulsante_04) = True : Me.ResumeLayout() : VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' The DMS check runs first and shows a message, then the TASTO_CARDS permission check exits
    ''' silently.
    ''' </summary>
    Public Sub OPEN_StampaCards()
        Try
            If _Versione = Versioni.DMS Then VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True) : Exit Sub
            If Not _VG_UTENTE_permessi.TASTO_CARDS Then Exit Sub

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.SETTAGGI, PulsantiPanDin.Pulsante_05) = False
            _formStampaCards = New A084_StampaCards(Me, Me, 0D, 0D)
            _formStampaCards.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
        Catch ex As Exception : Me(StatiPanDin.SETTAGGI, PulsantiPanDin.Pulsante_05) = True : Me.ResumeLayout() : VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' The module test is inverted here: the form is refused when the shop module is on, rather
    ''' than when a module is off.
    ''' </summary>
    Public Sub OPEN_AggiornamentoTabacchi()
        Try
            If _Mod_SHOP Then VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True) : Exit Sub

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.SETTAGGI, PulsantiPanDin.Pulsante_06) = False
            _formAggiornamentoTabacchi = New A085_AggiornamentoTabacchi(Me, Me, 0D, 0D)
            _formAggiornamentoTabacchi.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
        Catch ex As Exception : Me(StatiPanDin.SETTAGGI, PulsantiPanDin.Pulsante_06) = True : Me.ResumeLayout() : VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region


#Region " ARTICOLI "
    ''' <summary>
    ''' Gated only by TASTO_ARTICOLI, which also gates the variants registry below. A missing
    ''' permission returns without a message.
    ''' </summary>
    Public Sub OPEN_ArticoliAnagrafica()
        Try
            If Not _VG_UTENTE_permessi.TASTO_ARTICOLI Then Exit Sub

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.ARTICOLI, PulsantiPanDin.Pulsante_01) = False
            _formArticoliAnagrafica = New A030_ArticoliAnagrafica(Me, Me, 0D, 0D)
            _formArticoliAnagrafica.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
        Catch ex As Exception : Me(StatiPanDin.ARTICOLI, PulsantiPanDin.Pulsante_01) = True : Me.ResumeLayout() : VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Refused with a message when the shop module is on, then silently when TASTO_ARTICOLI is
    ''' missing. Although grouped with articles, it clears and restores button 09 of the ANAGRAFICHE
    ''' state, not an ARTICOLI button, so the flag it changes belongs to that other panel.
    ''' </summary>
    Public Sub OPEN_AnagraficheVarianti()
        Try
            If _Mod_SHOP Then VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True) : Exit Sub
            If Not _VG_UTENTE_permessi.TASTO_ARTICOLI Then Exit Sub

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.ANAGRAFICHE, PulsantiPanDin.Pulsante_09) = False
            _formAnagraficaVarianti = New A045_AnagraficheVarianti(Me, Me, 0D, 0D)
            _formAnagraficaVarianti.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
        Catch ex As Exception : Me(StatiPanDin.ANAGRAFICHE, PulsantiPanDin.Pulsante_09) = True : Me.ResumeLayout() : VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' DMS check first, then TASTO_ARTICOLIFORNITORI. This constructor takes a fifth, string
    ''' argument after the two zero decimals.
    ''' </summary>
    Public Sub OPEN_Multifornitori()
        Try
            If _Versione = Versioni.DMS Then VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True) : Exit Sub
            If Not _VG_UTENTE_permessi.TASTO_ARTICOLIFORNITORI Then Exit Sub

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.ARTICOLI, PulsantiPanDin.Pulsante_02) = False
            _formMultifornitori = New A031_Multifornitori(Me, Me, 0D, 0D, "")
            _formMultifornitori.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
        Catch ex As Exception : Me(StatiPanDin.ARTICOLI, PulsantiPanDin.Pulsante_02) = True : Me.ResumeLayout() : VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Public Sub OPEN_ArticoliComposti()
        Try
            If _Versione = Versioni.DMS Then VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True) : Exit Sub
            ' Needs at least one of the bar, restaurant or shop modules. For example, with bar and
            ' restaurant off and shop on, the Or gives True, Not gives False, and the routine
            ' continues. With all three off it shows the same info message as the DMS check above
            ' it.
            If Not (_Mod_BAR Or _Mod_RISTORANTE Or _Mod_SHOP) Then VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True) : Exit Sub

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.ARTICOLI, PulsantiPanDin.Pulsante_03) = False
            _formArticoliComposti = New A032_ArticoliComposti(Me, Me, 0D, 0D)
            _formArticoliComposti.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
        Catch ex As Exception : Me(StatiPanDin.ARTICOLI, PulsantiPanDin.Pulsante_03) = True : Me.ResumeLayout() : VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Gated only by TASTO_BARCODES, with no version check, so it opens in DMS as well.
    ''' </summary>
    Public Sub OPEN_GestioneBarcodes()
        Try
            If Not _VG_UTENTE_permessi.TASTO_BARCODES Then Exit Sub

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.ARTICOLI, PulsantiPanDin.Pulsante_04) = False
            _formGestioneBarcodes = New A033_GestioneBarcodes(Me, Me, 0D, 0D)
            _formGestioneBarcodes.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
        Catch ex As Exception : Me(StatiPanDin.ARTICOLI, PulsantiPanDin.Pulsante_04) = True : Me.ResumeLayout() : VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' DMS check with a message, then a silent TASTO_MARCHE check. It uses button 05 of the
    ''' ARTICOLI state.
    ''' </summary>
    Public Sub OPEN_Marche()
        Try
            If _Versione = Versioni.DMS Then VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True) : Exit Sub
            If Not _VG_UTENTE_permessi.TASTO_MARCHE Then Exit Sub

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.ARTICOLI, PulsantiPanDin.Pulsante_05) = False
            _formMarche = New A034_Marche(Me, Me, 0D, 0D)
            _formMarche.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
        Catch ex As Exception : Me(StatiPanDin.ARTICOLI, PulsantiPanDin.Pulsante_05) = True : Me.ResumeLayout() : VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region


#Region " DOCUMENTI "
    ''' <summary>
    ''' DMS check, then TASTO_ORDINI. It uses button 02 of the DOCUMENTI state, while received
    ''' orders below uses 04.
    ''' </summary>
    Public Sub OPEN_Ordini()
        Try
            If _Versione = Versioni.DMS Then VisualizzazioneMessaggi.MSG_INFO(FUNZIONALITA_NON_PRESENTE, True) : Exit Sub
            If Not _VG_UTENTE_permessi.TASTO_ORDINI Then Exit Sub

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_02) = False
            _formOrdini = New A110_Ordini(Me, Me, 0D, 0D)
            _formOrdini.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
        Catch ex As Exception : Me(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_02) = True : Me.ResumeLayout() : VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Has no version or permission gate. The _VG_NEW_FORM_ORDINI_INTERNI_MULTIAZ flag picks which
    ''' of two received-orders forms to build, and each is stored in its own field while the other
    ''' field is left as it was.
    ''' </summary>
    Public Sub OPEN_OrdiniRicevuti()
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            ' Both branches share this one button flag, so the Catch restores it whichever of the
            ' two forms failed to open.
            Me(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_04) = False
            If _VG_NEW_FORM_ORDINI_INTERNI_MULTIAZ Then
                _formMultiazOrdiniRicevuti = New A187_MultiAzOrdiniRicevuti(Me, Me, 0D, 0D)
                _formMultiazOrdiniRicevuti.Visible = True
            Else
                _formOrdiniRicevuti = New A111_OrdiniRicevuti(Me, Me, 0D, 0D)
                _formOrdiniRicevuti.Visible = True
            End If

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
        Catch ex As Exception : Me(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_04) = True : Me.ResumeLayout() : VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


#End Region

End Class
