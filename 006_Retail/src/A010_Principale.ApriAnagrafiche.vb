' Opens the child forms of the main A010_Principale form and restores the main form's state when
' they close. Each OPEN_ method applies its own gates in turn: the GUARDIAN edition, a GUARDIAN
' module flag, and a permission flag of the current user in Libreria_Impostazioni. It then sets
' one statoPulsante entry to False, builds the form into a WithEvents field and shows it.
' CLOSE_MDI_Form handles FormClosed for all of those fields and undoes the opener's work by
' setting the same statoPulsante entry back to True and clearing the field. The opener and the
' closing branch for a form must therefore name the same StatiPanDin and PulsantiPanDin pair; if
' they differ, a button can stay False after its form has closed.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Reflection.BindingFlags
Imports ElriTor



Partial Public Class A010_Principale
    Inherits Form

    ''' <summary>
    ''' Every field in the Handles list is a WithEvents field, so this handler is attached whenever
    ''' an opener assigns a new form and detached when a branch below sets the field to Nothing. The
    ''' closing form is identified by its Name string, not by the field that raised the event, so
    ''' each string here must equal the Name of the matching form class. A Name that matches no
    ''' branch skips straight to the memory clean-up step, and the field and button stay as they
    ''' were.
    ''' </summary>
    Public Sub CLOSE_MDI_Form(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles _formSituazioneArticoli.FormClosed, _
        _formSettoriGruppiCategorie.FormClosed, _formListini.FormClosed, _formOperatori.FormClosed, _formTipologieOperatori.FormClosed, _
        _formFornitori.FormClosed, _formClienti.FormClosed, _formTipologieClienti.FormClosed, _formEmittentiBuoniPasto.FormClosed, _
        _formVettori.FormClosed, _formAnagraficaEdicola.FormClosed, _formEdicolaBundle.FormClosed, _formEdicolaDistribuzione.FormClosed, _
        _formEdicolaImportazioneRalretor.FormClosed, _formBanche.FormClosed, _formPagamenti.FormClosed, _formValute.FormClosed, _
        _formTurni.FormClosed, _formComuni.FormClosed, _formStampeAnagrafiche.FormClosed, _formStampeStatistiche.FormClosed, _
        _formDispositiviStampa.FormClosed, _formImpostazioniTouch.FormClosed, _formImpronteBiometriche.FormClosed, _formStampaCards.FormClosed, _
        _formAggiornamentoTabacchi.FormClosed, _formArticoliAnagrafica.FormClosed, _formMultifornitori.FormClosed, _formArticoliComposti.FormClosed, _
        _formGestioneBarcodes.FormClosed, _formMarche.FormClosed, _formOrdini.FormClosed, _formOrdiniRicevuti.FormClosed, _
        _formOrdiniCreazioneInterni.FormClosed, _formDocumentistica.FormClosed, _formFatturaDifferita.FormClosed, _
        _formFatturazioneBuoniPasto.FormClosed, _formImpostazioni.FormClosed, _formAnagraficaVarianti.FormClosed, _formOrdiniFast.FormClosed, _
        _formFatturazioneAutomatica.FormClosed, _formMultiazOrdiniRicevuti.FormClosed
        Try

            '*** Modifica Numero > 1
            Dim N_NomeForm As String = CType(sender, Control).Name

            ' Each branch is the inverse of one opener. For example, OPEN_Operatori sets
            ' ANAGRAFICHE/Pulsante_06 to False and stores a new A023_Operatori in _formOperatori.
            ' When that form closes with Name "A023_Operatori", the branch below sets the same
            ' entry back to True and clears the field, so the next open builds a fresh instance.
            If N_NomeForm = "A020_SituazioneArticoli" Then
                Me.statoPulsante(StatiPanDin.ANAGRAFICHE, PulsantiPanDin.Pulsante_01) = True
                ' The A020 form is the one shown with ShowDialog, so this runs while
                ' OPEN_SituazioneArticoli is still waiting inside that call.
                _formSituazioneArticoli = Nothing

            ElseIf N_NomeForm = "A021_SettoriGruppiCategorie" Then
                Me.statoPulsante(StatiPanDin.ANAGRAFICHE, PulsantiPanDin.Pulsante_04) = True
                _formSettoriGruppiCategorie = Nothing

            ElseIf N_NomeForm = "A022_Listini" Then
                Me.statoPulsante(StatiPanDin.ANAGRAFICHE, PulsantiPanDin.Pulsante_05) = True
                _formListini = Nothing

            ElseIf N_NomeForm = "A023_Operatori" Then
                Me.statoPulsante(StatiPanDin.ANAGRAFICHE, PulsantiPanDin.Pulsante_06) = True
                _formOperatori = Nothing

            ElseIf N_NomeForm = "A024_TipologieOperatori" Then
                Me.statoPulsante(StatiPanDin.ANAGRAFICHE, PulsantiPanDin.Pulsante_08) = True
                _formTipologieOperatori = Nothing

            ElseIf N_NomeForm = "A030_ArticoliAnagrafica" Then
                ' The article forms A030 to A034 map in order to ARTICOLI buttons 01 to 05.
                Me.statoPulsante(StatiPanDin.ARTICOLI, PulsantiPanDin.Pulsante_01) = True
                _formArticoliAnagrafica = Nothing

            ElseIf N_NomeForm = "A031_Multifornitori" Then
                Me.statoPulsante(StatiPanDin.ARTICOLI, PulsantiPanDin.Pulsante_02) = True
                _formMultifornitori = Nothing

            ElseIf N_NomeForm = "A032_ArticoliComposti" Then
                Me.statoPulsante(StatiPanDin.ARTICOLI, PulsantiPanDin.Pulsante_03) = True
                _formArticoliComposti = Nothing


            ElseIf N_NomeForm = "A033_GestioneBarcodes" Then
                Me.statoPulsante(StatiPanDin.ARTICOLI, PulsantiPanDin.Pulsante_04) = True
                _formGestioneBarcodes = Nothing

            ElseIf N_NomeForm = "A034_Marche" Then
                Me.statoPulsante(StatiPanDin.ARTICOLI, PulsantiPanDin.Pulsante_05) = True
                _formMarche = Nothing

            ElseIf N_NomeForm = "A040_Fornitori" Then
                Me.statoPulsante(StatiPanDin.PERSONE, PulsantiPanDin.Pulsante_01) = True
                _formFornitori = Nothing

            ElseIf N_NomeForm = "A041_Clienti" Then
                Me.statoPulsante(StatiPanDin.PERSONE, PulsantiPanDin.Pulsante_02) = True
                _formClienti = Nothing

            ElseIf N_NomeForm = "A042_TipologieClienti" Then
                Me.statoPulsante(StatiPanDin.PERSONE, PulsantiPanDin.Pulsante_03) = True
                _formTipologieClienti = Nothing

            ElseIf N_NomeForm = "A043_EmittentiBuoniPasto" Then
                ' PERSONE button numbers do not follow the form prefixes. A043 uses Pulsante_05
                ' and A044 uses Pulsante_04, matching what OPEN_EmittentiBuoniPasto and
                ' OPEN_Vettori set to False.
                Me.statoPulsante(StatiPanDin.PERSONE, PulsantiPanDin.Pulsante_05) = True
                _formEmittentiBuoniPasto = Nothing

            ElseIf N_NomeForm = "A044_Vettori" Then
                Me.statoPulsante(StatiPanDin.PERSONE, PulsantiPanDin.Pulsante_04) = True
                _formVettori = Nothing

            ElseIf N_NomeForm = "A045_AnagraficheVarianti" Then
                ' A045 re-enables an ANAGRAFICHE button (Pulsante_09), not a PERSONE one, even
                ' though its prefix falls among the A04x forms.
                Me.statoPulsante(StatiPanDin.ANAGRAFICHE, PulsantiPanDin.Pulsante_09) = True
                _formAnagraficaVarianti = Nothing

                '*** Modifica Numero 5
            ElseIf N_NomeForm = "A050_AnagraficaEdicola" Then
                ' EDICOLA buttons 01 to 04 follow the order of forms A050 to A053. Buttons 01 and
                ' 02 are the ones set False by OPEN_AnagraficaEdicola and OPEN_EdicolaBundle.
                Me.statoPulsante(StatiPanDin.EDICOLA, PulsantiPanDin.Pulsante_01) = True
                _formAnagraficaEdicola = Nothing
            ElseIf N_NomeForm = "A051_EdicolaBundle" Then
                Me.statoPulsante(StatiPanDin.EDICOLA, PulsantiPanDin.Pulsante_02) = True
                _formEdicolaBundle = Nothing

                '*** Modifica 2015-06-03 
            ElseIf N_NomeForm = "A052_EdicolaDistribuzione" Then
                Me.statoPulsante(StatiPanDin.EDICOLA, PulsantiPanDin.Pulsante_03) = True
                _formEdicolaDistribuzione = Nothing

            ElseIf N_NomeForm = "A053_EdicolaImportazioniRalretor" Then
                 Me.statoPulsante(StatiPanDin.EDICOLA, PulsantiPanDin.Pulsante_04) = True
                _formEdicolaImportazioneRalretor = Nothing

            ElseIf N_NomeForm = "A060_Banche" Then
                ' The secondary tables A060 to A064 map in order to ANAGRAFICHESECONDARIE buttons
                ' 01 to 05.
                Me.statoPulsante(StatiPanDin.ANAGRAFICHESECONDARIE, PulsantiPanDin.Pulsante_01) = True
                _formBanche = Nothing

            ElseIf N_NomeForm = "A061_Pagamenti" Then
                Me.statoPulsante(StatiPanDin.ANAGRAFICHESECONDARIE, PulsantiPanDin.Pulsante_02) = True
                _formPagamenti = Nothing

            ElseIf N_NomeForm = "A062_Valute" Then
                Me.statoPulsante(StatiPanDin.ANAGRAFICHESECONDARIE, PulsantiPanDin.Pulsante_03) = True
                _formValute = Nothing

            ElseIf N_NomeForm = "A063_Turni" Then
                Me.statoPulsante(StatiPanDin.ANAGRAFICHESECONDARIE, PulsantiPanDin.Pulsante_04) = True
                _formTurni = Nothing

            ElseIf N_NomeForm = "A064_Comuni" Then
                Me.statoPulsante(StatiPanDin.ANAGRAFICHESECONDARIE, PulsantiPanDin.Pulsante_05) = True
                _formComuni = Nothing

            ElseIf N_NomeForm = "A090_StampeAnagrafiche" Then
                Me.statoPulsante(StatiPanDin.STAMPE, PulsantiPanDin.Pulsante_01) = True
                _formStampeAnagrafiche = Nothing

            ElseIf N_NomeForm = "A091_StampeStatistiche" Then
                Me.statoPulsante(StatiPanDin.STAMPE, PulsantiPanDin.Pulsante_02) = True
                _formStampeStatistiche = Nothing

            ElseIf N_NomeForm = "A080_DispositiviStampa" Then
                ' SETTAGGI buttons: A080 uses 01, A082 to A085 use 03 to 06, and
                ' A140_Impostazioni, further down, uses 07.
                Me.statoPulsante(StatiPanDin.SETTAGGI, PulsantiPanDin.Pulsante_01) = True
                _formDispositiviStampa = Nothing

            ElseIf N_NomeForm = "A082_ImpostazioniTouch" Then
                Me.statoPulsante(StatiPanDin.SETTAGGI, PulsantiPanDin.Pulsante_03) = True
                _formImpostazioniTouch = Nothing

            ElseIf N_NomeForm = "A083_ImpronteBiometriche" Then
                Me.statoPulsante(StatiPanDin.SETTAGGI, PulsantiPanDin.Pulsante_04) = True
                _formImpronteBiometriche = Nothing

                '*** Modifica Numero 2
            ElseIf N_NomeForm = "A084_StampaCards" Then
                Me.statoPulsante(StatiPanDin.SETTAGGI, PulsantiPanDin.Pulsante_05) = True
                _formStampaCards = Nothing

                '*** Modifica Numero 3
            ElseIf N_NomeForm = "A085_AggiornamentoTabacchi" Then
                Me.statoPulsante(StatiPanDin.SETTAGGI, PulsantiPanDin.Pulsante_06) = True
                _formAggiornamentoTabacchi = Nothing

                '*** Modifica Numero 3
            ElseIf N_NomeForm = "A110_Ordini" Then
                ' DOCUMENTI button numbers come from different form prefixes. A130 uses 01, A110
                ' uses 02, A131 uses 03, A111 uses 04, A132 uses 05, A115 uses 06, A186 uses 07
                ' and A185 uses 08.
                Me.statoPulsante(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_02) = True
                _formOrdini = Nothing

            ElseIf N_NomeForm = "A111_OrdiniRicevuti" Then
                Me.statoPulsante(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_04) = True
                _formOrdiniRicevuti = Nothing

                '*** Modifica 01/03/2016
            ElseIf N_NomeForm = "A115_OrdiniCreazioneInterni" Then
                Me.statoPulsante(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_06) = True
                _formOrdiniCreazioneInterni = Nothing


            ElseIf N_NomeForm = "A130_Documentistica" Then
                Me.statoPulsante(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_01) = True
                _formDocumentistica = Nothing

            ElseIf N_NomeForm = "A131_FatturazioneDifferita" Then
                Me.statoPulsante(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_03) = True
                _formFatturaDifferita = Nothing

                '*** Modifica Numero 4
            ElseIf N_NomeForm = "A132_FatturazioneBuoniPasto" Then
                Me.statoPulsante(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_05) = True
                _formFatturazioneBuoniPasto = Nothing

            ElseIf N_NomeForm = "A140_Impostazioni" Then
                Me.statoPulsante(StatiPanDin.SETTAGGI, PulsantiPanDin.Pulsante_07) = True
                _formImpostazioni = Nothing


            ElseIf N_NomeForm = "A185_OrdiniFast" Then
                Me.statoPulsante(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_08) = True
                _formOrdiniFast = Nothing


            ElseIf N_NomeForm = "A186_FatturazioneAutomatica" Then
                Me.statoPulsante(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_07) = True
                _formFatturazioneAutomatica = Nothing

            ElseIf N_NomeForm = "A187_MultiAzOrdiniRicevuti" Then
                ' This sets DOCUMENTI/Pulsante_04, the same entry used for A111_OrdiniRicevuti, so
                ' closing either of those two forms turns that entry back to True.
                Me.statoPulsante(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_04) = True
                _formMultiazOrdiniRicevuti = Nothing


            End If

            ' This runs after every close, whether or not a branch matched. A False result from
            ' GestioneMemoria.Clean_GC is turned into an exception carrying ERROR_CLEAR_HM, so it
            ' ends in the same error message as any other failure here.
            If Not GestioneMemoria.Clean_GC Then
                Throw New Exception(Libreria_Impostazioni.ERROR_CLEAR_HM)
            End If

        Catch ex As Exception
            ' Errors are formatted by GestioneErrori.TraceErr with the global error root and mode,
            ' then shown rather than rethrown, so a failure here does not propagate back into the
            ' form that raised FormClosed.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub


    '*** Modifica Numero 12
    Public Sub OPEN_SituazioneArticoli()

        Try
            '*** Modifica Numero 3
            If GUARDIAN._Versione = GUARDIAN.Versioni.BASE Then
                ' The edition check comes first. On the BASE edition the user gets the "feature
                ' not present" message, and the method returns before the cursor, the layout or
                ' the button are touched.
                VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.FUNZIONALITA_NON_PRESENTE, True)
                Exit Sub
            End If

            ' Without TASTO_SITUAZIONEARTICOLI the method ends silently: no message is shown, and
            ' the button entry stays True.
            If Libreria_Impostazioni._VG_UTENTE_permessi.TASTO_SITUAZIONEARTICOLI = True Then

                ' The button entry is set False before the form is constructed. If the constructor
                ' or ShowDialog throws, the Catch sets it back to True; on a normal close
                ' CLOSE_MDI_Form does the same.
                Cursor.Current = Cursors.WaitCursor

                '*** Modifica Numero 56
                Me.SuspendLayout()
                '*** Modifica Numero 57
                Me.statoPulsante(StatiPanDin.ANAGRAFICHE, PulsantiPanDin.Pulsante_01) = False
                ' The second constructor argument is Nothing here, while the other openers in this
                ' file pass Me. The two 0D values are passed the same way in every opener.
                _formSituazioneArticoli = New A020_SituazioneArticoli(Me, Nothing, 0D, 0D)
                ' ShowDialog blocks until the form closes. By the time the next line runs,
                ' CLOSE_MDI_Form has already set the button entry back to True and cleared
                ' _formSituazioneArticoli.
                _formSituazioneArticoli.ShowDialog(Me)

                ' This runs only after the dialog has closed, so the main form's layout stays
                ' suspended for the whole time the modal form is open.
                Me.ResumeLayout()
                Cursor.Current = Cursors.Default

            End If


        Catch ex As Exception
            ' This mirrors the normal close path, so the button entry is True again after a failed
            ' open and the layout suspended in the Try is resumed.
            Me.statoPulsante(StatiPanDin.ANAGRAFICHE, PulsantiPanDin.Pulsante_01) = True
            Me.ResumeLayout()
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Unlike most openers here, this one has no edition, module or permission check, so every call
    ''' builds and shows the form.
    ''' </summary>
    Public Sub OPEN_SettoriGruppiCategorie()
        '*** Modifica Numero 19


        Try

            Cursor.Current = Cursors.WaitCursor

            '*** Modifica Numero 25
            Me.SuspendLayout()
            '*** Modifica Numero 26
            Me.statoPulsante(StatiPanDin.ANAGRAFICHE, PulsantiPanDin.Pulsante_04) = False
            ' Me is passed both as the first and the second argument, the same pattern used by the
            ' modeless openers that follow.
            _formSettoriGruppiCategorie = New A021_SettoriGruppiCategorie(Me, Me, 0D, 0D)
            ' Setting Visible to True shows the form modelessly and returns at once. The button
            ' entry stays False until CLOSE_MDI_Form handles this form's FormClosed event.
            _formSettoriGruppiCategorie.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Me.statoPulsante(StatiPanDin.ANAGRAFICHE, PulsantiPanDin.Pulsante_04) = True
            Me.ResumeLayout()
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    '*** Modifica Numero 24
    Public Sub OPEN_Listini()

        Try

            '*** Modifica Numero 3
            If GUARDIAN._Versione = GUARDIAN.Versioni.BASE Then
                VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.FUNZIONALITA_NON_PRESENTE, True)
                Exit Sub
            End If

            ' The flag is tested directly rather than compared with True, which has the same
            ' effect as the comparisons in the other openers. When it is False, nothing happens
            ' and no message is shown.
            If Libreria_Impostazioni._VG_UTENTE_permessi.TASTO_MULTILISTINI Then
                Cursor.Current = Cursors.WaitCursor

                '*** Modifica Numero 25
                Me.SuspendLayout()
                '*** Modifica Numero 26
                Me.statoPulsante(StatiPanDin.ANAGRAFICHE, PulsantiPanDin.Pulsante_05) = False
                ' If the constructor throws, the field keeps its previous value. The Catch then
                ' only restores the button entry and the layout.
                _formListini = New A022_Listini(Me, Me, 0D, 0D)
                _formListini.Visible = True

                Me.ResumeLayout()
                Cursor.Current = Cursors.Default

            End If

        Catch ex As Exception
            Me.statoPulsante(StatiPanDin.ANAGRAFICHE, PulsantiPanDin.Pulsante_05) = True
            Me.ResumeLayout()
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    '*** Modifica Numero 25
    Public Sub OPEN_Operatori()

        Try

            '*** Modifica Numero 3
            If GUARDIAN._Versione = GUARDIAN.Versioni.BASE Then
                VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.FUNZIONALITA_NON_PRESENTE, True)
                Exit Sub
            End If

            ' The permission check only runs on non-BASE editions, because the edition gate above
            ' has already returned on BASE.
            If Libreria_Impostazioni._VG_UTENTE_permessi.TASTO_OPERATORI = True Then

                Cursor.Current = Cursors.WaitCursor

                '*** Modifica Numero 73
                Me.SuspendLayout()
                '*** Modifica Numero 74
                Me.statoPulsante(StatiPanDin.ANAGRAFICHE, PulsantiPanDin.Pulsante_06) = False
                ' This assignment attaches CLOSE_MDI_Form to the new form's FormClosed event
                ' through the WithEvents field, which is what later re-enables
                ' ANAGRAFICHE/Pulsante_06.
                _formOperatori = New A023_Operatori(Me, Me, 0D, 0D)
                _formOperatori.Visible = True

                Me.ResumeLayout()
                Cursor.Current = Cursors.Default
            End If

        Catch ex As Exception
            Me.statoPulsante(StatiPanDin.ANAGRAFICHE, PulsantiPanDin.Pulsante_06) = True
            Me.ResumeLayout()
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    Public Sub OPEN_TipologieOperatori()

        Try

            '*** Modifica Numero 3
            If GUARDIAN._Versione = GUARDIAN.Versioni.BASE Then
                VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.FUNZIONALITA_NON_PRESENTE, True)
                Exit Sub
            End If

            ' The same two-step gate as OPEN_Operatori: first the BASE edition message, then a
            ' silent return when TASTO_TIPOLOGIEOPERATORI is False.
            If Libreria_Impostazioni._VG_UTENTE_permessi.TASTO_TIPOLOGIEOPERATORI = True Then

                Cursor.Current = Cursors.WaitCursor

                '*** Modifica Numero 25
                Me.SuspendLayout()
                '*** Modifica Numero 26
                Me.statoPulsante(StatiPanDin.ANAGRAFICHE, PulsantiPanDin.Pulsante_08) = False
                _formTipologieOperatori = New A024_TipologieOperatori(Me, Me, 0D, 0D)
                _formTipologieOperatori.Visible = True

                Me.ResumeLayout()
                Cursor.Current = Cursors.Default

            End If

        Catch ex As Exception
            Me.statoPulsante(StatiPanDin.ANAGRAFICHE, PulsantiPanDin.Pulsante_08) = True
            Me.ResumeLayout()
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    Public Sub OPEN_Fornitori()

        Try

            '*** Modifica Numero 3
            If GUARDIAN._Versione = GUARDIAN.Versioni.BASE Then
                VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.FUNZIONALITA_NON_PRESENTE, True)
                Exit Sub
            End If

            ' The Fornitori opener sets PERSONE/Pulsante_01 to False, and the A040_Fornitori
            ' branch of CLOSE_MDI_Form sets it back to True.
            If Libreria_Impostazioni._VG_UTENTE_permessi.TASTO_FORNITORI = True Then

                Cursor.Current = Cursors.WaitCursor

                '*** Modifica Numero 31
                Me.SuspendLayout()
                Me.statoPulsante(StatiPanDin.PERSONE, PulsantiPanDin.Pulsante_01) = False
                _formFornitori = New A040_Fornitori(Me, Me, 0D, 0D)
                _formFornitori.Visible = True

                Me.ResumeLayout()
                Cursor.Current = Cursors.Default

            End If

        Catch ex As Exception
            Me.statoPulsante(StatiPanDin.PERSONE, PulsantiPanDin.Pulsante_01) = True
            Me.ResumeLayout()
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    Public Sub OPEN_Clienti()

        Try

            ' There is no edition check here, so on the BASE edition a user with TASTO_CLIENTI can
            ' still open this form. The only gate is the permission flag.
            If Libreria_Impostazioni._VG_UTENTE_permessi.TASTO_CLIENTI = True Then

                Cursor.Current = Cursors.WaitCursor


                '*** Modifica Numero 31
                Me.SuspendLayout()


                '*** Modifica Numero 32
                Me.statoPulsante(StatiPanDin.PERSONE, PulsantiPanDin.Pulsante_02) = False
                _formClienti = New A041_Clienti(Me, Me, 0D, 0D)
                _formClienti.Visible = True


                Me.ResumeLayout()


                Cursor.Current = Cursors.Default

            End If


        Catch ex As Exception
            Me.statoPulsante(StatiPanDin.PERSONE, PulsantiPanDin.Pulsante_02) = True
            Me.ResumeLayout()
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub


    '*** Modifica Numero 14
    Public Sub OPEN_TipologieClienti()


        ' Neither the edition nor any permission is checked, so this form opens for every user on
        ' every edition.
        Try

            Cursor.Current = Cursors.WaitCursor

            '*** Modifica Numero 29
            Me.SuspendLayout()


            '*** Modifica Numero 30
            Me.statoPulsante(StatiPanDin.PERSONE, PulsantiPanDin.Pulsante_03) = False
            ' The field is overwritten without checking whether a previous instance is still held.
            ' Clearing the field depends on CLOSE_MDI_Form having handled the earlier form's
            ' close.
            _formTipologieClienti = New A042_TipologieClienti(Me, Me, 0D, 0D)
            _formTipologieClienti.Visible = True


            Me.ResumeLayout()


            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Me.statoPulsante(StatiPanDin.PERSONE, PulsantiPanDin.Pulsante_03) = True
            Me.ResumeLayout()
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

        Public Sub OPEN_Vettori()

            Try

            ' Only the TASTO_VETTORI permission is checked, with no edition or module gate. A user
            ' without it gets no feedback.
            If Libreria_Impostazioni._VG_UTENTE_permessi.TASTO_VETTORI = True Then

                Cursor.Current = Cursors.WaitCursor

                '*** Modifica Numero 31
                Me.SuspendLayout()
                '*** Modifica Numero 32
                Me.statoPulsante(StatiPanDin.PERSONE, PulsantiPanDin.Pulsante_04) = False
                _formVettori = New A044_Vettori(Me, Me, 0D, 0D)
                _formVettori.Visible = True

                Me.ResumeLayout()
                Cursor.Current = Cursors.Default

            End If


            Catch ex As Exception
                Me.statoPulsante(StatiPanDin.PERSONE, PulsantiPanDin.Pulsante_04) = True
                Me.ResumeLayout()
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode), True)
            End Try

        End Sub

    Public Sub OPEN_EmittentiBuoniPasto()


        Try
            '*** Modifica Numero 3
            If GUARDIAN._Versione = GUARDIAN.Versioni.BASE Then
                ' This opener has three gates in order: the BASE edition, then the _Mod_BAR module
                ' flag, then TASTO_EMITTENTIBUONIPASTO. The first two show the same "feature not
                ' present" message, while the third returns silently.
                VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.FUNZIONALITA_NON_PRESENTE, True)
                Exit Sub
            End If

            '*** Modifica Numero 70
            If Not GUARDIAN._Mod_BAR Then
                VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.FUNZIONALITA_NON_PRESENTE, True)
                Exit Sub
            End If


            If Libreria_Impostazioni._VG_UTENTE_permessi.TASTO_EMITTENTIBUONIPASTO = True Then


                Cursor.Current = Cursors.WaitCursor


                '*** Modifica Numero 85
                Me.SuspendLayout()


                '*** Modifica Numero 86
                Me.statoPulsante(StatiPanDin.PERSONE, PulsantiPanDin.Pulsante_05) = False
                _formEmittentiBuoniPasto = New A043_EmittentiBuoniPasto(Me, Me, 0D, 0D)
                _formEmittentiBuoniPasto.Visible = True

                Me.ResumeLayout()

                Cursor.Current = Cursors.Default

            End If


        Catch ex As Exception
            Me.statoPulsante(StatiPanDin.PERSONE, PulsantiPanDin.Pulsante_05) = True
            Me.ResumeLayout()
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    '*** Modifica Numero 5
    Public Sub OPEN_AnagraficaEdicola()

        Try

            '*** Modifica Numero 62
            If Not GUARDIAN._Mod_EDICOLA Then
                ' Only the _Mod_EDICOLA module flag gates this form. There is no edition or
                ' permission check, so any user can open it when that module flag is on.
                VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.FUNZIONALITA_NON_PRESENTE, True)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            '*** Modifica Numero 63
            Me.SuspendLayout()

            '*** Modifica Numero 64
            Me.statoPulsante(StatiPanDin.EDICOLA, PulsantiPanDin.Pulsante_01) = False
            ' The A050 branch of CLOSE_MDI_Form sets EDICOLA/Pulsante_01 back to True and clears
            ' this field when the form closes.
            _formAnagraficaEdicola = New A050_AnagraficaEdicola(Me, Me, 0D, 0D)
            _formAnagraficaEdicola.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default


        Catch ex As Exception
            Me.statoPulsante(StatiPanDin.EDICOLA, PulsantiPanDin.Pulsante_01) = True
            Me.ResumeLayout()
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    '*** Modifica Numero 5
    Public Sub OPEN_EdicolaBundle()


        Try

            '*** Modifica Numero 3
            If GUARDIAN._Versione = GUARDIAN.Versioni.BASE Then
                ' The edition gate runs before the _Mod_EDICOLA gate, so on BASE the message comes
                ' from the first check even if the module flag is off. No user permission is
                ' checked after either gate.
                VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.FUNZIONALITA_NON_PRESENTE, True)
                Exit Sub
            End If

            If Not GUARDIAN._Mod_EDICOLA Then
                VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.FUNZIONALITA_NON_PRESENTE, True)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            '*** Modifica Numero 67
            Me.SuspendLayout()

            '*** Modifica Numero 68
            Me.statoPulsante(StatiPanDin.EDICOLA, PulsantiPanDin.Pulsante_02) = False
            ' The A051 branch of CLOSE_MDI_Form sets EDICOLA/Pulsante_02 back to True and clears
            ' this field when the form closes.
            _formEdicolaBundle = New A051_EdicolaBundle(Me, Me, 0D, 0D)
            _formEdicolaBundle.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Me.statoPulsante(StatiPanDin.EDICOLA, PulsantiPanDin.Pulsante_02) = True
            Me.ResumeLayout()
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, String.Empty, String.Empty, Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

End Class
