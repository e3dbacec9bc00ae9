' Handles the buttons of the main retail form. The OPEN_ methods each build one child form and
' show it without blocking. The sale-panel handlers check a licence module, the program version or
' an operator permission. They then either forward the request to the receipt control
' A012_Scontrino1, toggle an overlay control, or switch the dynamic panel through
' ImpostaPannelloDinamico. The handlers share the panel state _statoPannelloDinamico, the search
' fields _frmRicerca, _ricercaMODE and _IDMenuFromRicerca, and the operator globals in
' Libreria_Impostazioni, which the log-out button resets. Most work runs inside a Try that reports
' exceptions through MSG_ERR with TraceErr.
Imports System.Drawing.Imaging

Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneErrori
Imports LibreriaRegistratori

Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices


Partial Public Class A010_Principale
    Inherits System.Windows.Forms.Form


#Region " Gestione Pulsanti e Stati pannelli dinamici "

#End Region

#Region " Form "

    ''' <summary>
    ''' Opens the internal order creation form only for an operator holding TASTO_DOCUMENTIFISCALI.
    ''' Without that permission it returns silently, with no message.
    ''' </summary>
    Public Sub OPEN_OrdiniCreazioneInterni()

        Try

            If Not Libreria_Impostazioni._VG_UTENTE_permessi.TASTO_DOCUMENTIFISCALI Then Exit Sub

            ' The wait cursor covers construction of the child form and is set back to Default
            ' once it is visible.
            Cursor.Current = Cursors.WaitCursor

            ' Layout is suspended so that the indexer change and the new child form are laid out
            ' once, at ResumeLayout.
            Me.SuspendLayout()

            ' Sets to False the value that the form's two-key default indexer holds for the
            ' DOCUMENTI panel state and Pulsante_06, before the child form is created.
            Me(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_06) = False

            ' The reference is kept in a form field, and the form is shown by setting Visible
            ' rather than ShowDialog, so this method returns at once.
            Me._formOrdiniCreazioneInterni = New A115_OrdiniCreazioneInterni(Me, Me, 0, 0)
            Me._formOrdiniCreazioneInterni.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Same sequence as OPEN_OrdiniCreazioneInterni, gated by the same permission, keyed to
    ''' Pulsante_01, with the document form built using a final False argument.
    ''' </summary>
    Public Sub OPEN_Documentistica()

        Try

            If Not Libreria_Impostazioni._VG_UTENTE_permessi.TASTO_DOCUMENTIFISCALI Then Exit Sub

            Cursor.Current = Cursors.WaitCursor

            Me.SuspendLayout()

            Me(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_01) = False

            Me._formDocumentistica = New A130_Documentistica(Me, Me, 0, 0, False)
            Me._formDocumentistica.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Same sequence keyed to Pulsante_03, but it opens the deferred invoicing form without
    ''' checking any operator permission first.
    ''' </summary>
    Public Sub OPEN_FatturaDifferita()

        Try

            Cursor.Current = Cursors.WaitCursor

            Me.SuspendLayout()

            Me(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_03) = False

            Me._formFatturaDifferita = New A131_FatturazioneDifferita(Me, Me, 0, 0)
            Me._formFatturaDifferita.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Three gates run in this order. The base version and a missing BAR module both show
    ''' FUNZIONALITA_NON_PRESENTE. A missing TASTO_DOCUMENTIFISCALI permission exits with no
    ''' message.
    ''' </summary>
    Public Sub OPEN_FatturazioneBuoniPasto()

        Try

            If GUARDIAN._Versione = GUARDIAN.Versioni.VersioneBASE Then
                VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.FUNZIONALITA_NON_PRESENTE, True)
                Exit Sub
            End If

            If Not GUARDIAN._Mod_BAR Then
                VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.FUNZIONALITA_NON_PRESENTE, True)
                Exit Sub
            End If

            If Not Libreria_Impostazioni._VG_UTENTE_permessi.TASTO_DOCUMENTIFISCALI Then Exit Sub

            Cursor.Current = Cursors.WaitCursor

            Me.SuspendLayout()

            Me(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_05) = False

            Me._formFatturazioneBuoniPasto = New A132_FatturazioneBuoniPasto(Me, Me, 0, 0)
            Me._formFatturazioneBuoniPasto.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the settings form. The indexer key uses the SETTAGGI state with Pulsante_07, which is
    ''' a separate entry from DOCUMENTI with Pulsante_07 used by OPEN_FatturazioneAutomatica.
    ''' </summary>
    Public Sub OPEN_Impostazioni()

        Try

            Cursor.Current = Cursors.WaitCursor

            Me.SuspendLayout()

            Me(StatiPanDin.SETTAGGI, PulsantiPanDin.Pulsante_07) = False

            Me._formImpostazioni = New A140_Impostazioni(Me, Me, 0, 0)
            Me._formImpostazioni.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the fast orders form under the DOCUMENTI state with Pulsante_08, with no permission
    ''' check.
    ''' </summary>
    Public Sub OPEN_OrdiniFast()
        Try

            Cursor.Current = Cursors.WaitCursor

            Me.SuspendLayout()

            Me(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_08) = False

            Me._formOrdiniFast = New A185_OrdiniFast(Me, Me, 0, 0)
            Me._formOrdiniFast.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the automatic invoicing form under DOCUMENTI with Pulsante_07, following the same
    ''' suspend, show and resume steps.
    ''' </summary>
    Public Sub OPEN_FatturazioneAutomatica()
        Try

            Cursor.Current = Cursors.WaitCursor

            Me.SuspendLayout()

            Me(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_07) = False

            Me._formFatturazioneAutomatica = New A186_FatturazioneAutomatica(Me, Me, 0, 0)
            Me._formFatturazioneAutomatica.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region " Vendita "

#Region " PULSANTI                                                           "

    ''' <summary>
    ''' Switches the dynamic panel to RISTORANTE. It is available only when the restaurant module is
    ''' licensed, and the module check runs before the Try.
    ''' </summary>
    Private Sub _pbp_T01_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_T01.Click

        If Not GUARDIAN._Mod_RISTORANTE Then
            VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.FUNZIONALITA_NON_PRESENTE, True)
            Exit Sub
        End If

        ' Does nothing while the split-receipt control is visible, the same guard the X buttons
        ' use, so the panel is never switched during a split.
        If A018_SplitScontrino1.Visible = True Then Exit Sub

        Try

            ImpostaPannelloDinamico(Retail.A010_Principale.StatiPanDin.RISTORANTE)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Asks the receipt control to start payment selection. Nothing happens when that control is
    ''' Nothing.
    ''' </summary>
    Private Sub _pbp_T02_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_T02.Click

        Try

            If Not IsNothing(A012_Scontrino1) Then
                A012_Scontrino1.CTRLREMOTO_SelezionePagamento()
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Starts a customer return on the receipt control. The base version is refused with
    ''' FUNZIONALITA_NON_PRESENTE before the Try.
    ''' </summary>
    Private Sub _pbp_T03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbp_T03.Click

        If GUARDIAN._Versione = GUARDIAN.Versioni.VersioneBASE Then
            VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.FUNZIONALITA_NON_PRESENTE, True)
            Exit Sub
        End If

        Try

            If Not IsNothing(A012_Scontrino1) Then A012_Scontrino1.CallInsertResoCliente()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Marks the next article added to the receipt as a free sale. Without VENDITA_VENDITA_LIBERA
    ''' the click is ignored silently.
    ''' </summary>
    Private Sub _pbp_T04_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_T04.Click

        Try

            If Libreria_Impostazioni._VG_UTENTE_permessi.VENDITA_VENDITA_LIBERA Then
                If Not IsNothing(A012_Scontrino1) Then
                    A012_Scontrino1.nextArticleFreeSell = True
                End If
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Toggles the newsstand bundle overlay, gated by the EDICOLA module. Both Click and
    ''' DoubleClick run this handler, and each call flips the overlay once.
    ''' </summary>
    Private Sub _pbp_T05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbp_T05.Click, _pbp_T05.DoubleClick

        If Not GUARDIAN._Mod_EDICOLA Then
            VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni.FUNZIONALITA_NON_PRESENTE, True)
            Exit Sub
        End If

        Try

            If A016_EdicolaBoundleTouch1.Visible Then
                Dim idListino_dest As String
                idListino_dest = A016_EdicolaBoundleTouch1.CodiceBoundle
                ' A blank or whitespace-only bundle code skips the data dialog, but the overlay is
                ' still hidden below.
                If Not idListino_dest.Trim = "" Then
                    ' The bundle data form opens modally, so the overlay is hidden only after that
                    ' dialog closes.
                    Dim res As New A055_EdicolaBundleDati(Me, Nothing, 0, 0, idListino_dest)
                    res.ShowDialog(Me)
                End If
                A016_EdicolaBoundleTouch1.Visible = False
            Else
                A016_EdicolaBoundleTouch1.Visible = True
                A016_EdicolaBoundleTouch1.BringToFront()
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the duplication flag on the receipt control. What is duplicated is left to that
    ''' control.
    ''' </summary>
    Private Sub _pbp_T06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbp_T06.Click

        Try

            If Not IsNothing(A012_Scontrino1) Then A012_Scontrino1.duplicazioneScontrino = True

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Applies the check state only for an operator with VENDITA_BLOCCATOUCH. Otherwise the check
    ''' box changes, but neither target control is updated.
    ''' </summary>
    Private Sub _pbp_T07_Check_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_T07_Check.Click

        Try

            If Libreria_Impostazioni._VG_UTENTE_permessi.VENDITA_BLOCCATOUCH Then

                If Not IsNothing(A013_Touch1) Then
                    ' The same check state drives both the touch control's operating mode and the
                    ' free-sale control's programming mode, keeping the two in step. Each
                    ' assignment is skipped when its control is Nothing.
                    A013_Touch1.MODALITAFUNZIONAMENTO = _pbp_T07_Check.Checked()
                End If

                If Not IsNothing(A017_VenditaLibera1) Then
                    A017_VenditaLibera1.modalitaProgrammazione = _pbp_T07_Check.Checked()
                End If

            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' A short press selects a customer on the receipt. A long press opens the generalized search
    ''' in customer mode.
    ''' </summary>
    Private Sub _pbp_T08_Timer_ClickPlus(ByVal sender As Object, ByVal e As System.EventArgs, ByVal longClick As Boolean) Handles _pbp_T08_Timer.ClickPlus

        Try

            ' Returns before either branch, so neither a short nor a long press does anything
            ' while the receipt control is Nothing.
            If IsNothing(A012_Scontrino1) Then Return

            If Not longClick Then
                A012_Scontrino1.CTRLREMOTO_SelezioneCliente()
            Else
                '' RICERCA PER CLIENTE
                If IsNothing(Me._frmRicerca) Then
                    ' stati passati al form disattivo 
                    Me._ricercaMODE = 1
                    ' _ricercaMODE is set to 1 before the search form exists, so code reading it
                    ' while the dialog is open sees the customer search. The article search in
                    ' _pbp_X09 uses 0.
                    Me._frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 150, 1, Nothing)
                    Me._frmRicerca.ShowDialog(Me)
                    ' Disposed once ShowDialog has returned, here and in the menu searches (a clicked row hides it first).
                    Me._frmRicerca.Dispose()
                    Me._frmRicerca = Nothing
                Else
                    ' Reached only when _frmRicerca is already set, meaning a search form is still
                    ' open. The press then closes that form instead of opening a second one.
                    Me._frmRicerca.Close()
                End If
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Shows or hides the value-sale (free sale) control, but only with VENDITA_VENDITA_VALORE.
    ''' Click and DoubleClick both toggle it.
    ''' </summary>
    Private Sub _pbp_T09_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_T09.Click, _pbp_T09.DoubleClick

        Try

            If Libreria_Impostazioni._VG_UTENTE_permessi.VENDITA_VENDITA_VALORE Then

                A017_VenditaLibera1.Visible = Not A017_VenditaLibera1.Visible()

                If A017_VenditaLibera1.Visible Then
                    A017_VenditaLibera1.BringToFront()
                End If

                ' Returns focus to the receipt whether the panel was just shown or hidden.
                A012_Scontrino1.REFOCUS(Nothing, Nothing)
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Increases the current receipt line by one through the receipt control, when that control
    ''' exists.
    ''' </summary>
    Private Sub _pbp_T10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbp_T10.Click

        Try

            If Not IsNothing(A012_Scontrino1) Then A012_Scontrino1.CTRLREMOTO_AumentaDiUno()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' A long press cancels the whole bill. A short press cancels only the current line. Both go
    ''' through the receipt control.
    ''' </summary>
    Private Sub _pbp_T11_Timer_ClickPlus(ByVal sender As Object, ByVal e As System.EventArgs, ByVal longClick As Boolean) Handles _pbp_T11_Timer.ClickPlus

        Try

            If Not IsNothing(A012_Scontrino1) Then
                If longClick Then
                    A012_Scontrino1.CTRLREMOTO_CancellaConto()
                Else
                    A012_Scontrino1.CTRLREMOTO_CancellaRiga()
                End If
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Forwards the request to the receipt control's CTRLREMOTO_ScontrinoParlante method, when the
    ''' control exists.
    ''' </summary>
    Private Sub _pbp_T12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbp_T12.Click

        Try

            If Not IsNothing(A012_Scontrino1) Then A012_Scontrino1.CTRLREMOTO_ScontrinoParlante()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Forwards the change (resto) request to the receipt control, when the control exists.
    ''' </summary>
    Private Sub _pbp_T13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbp_T13.Click

        Try

            If Not IsNothing(A012_Scontrino1) Then A012_Scontrino1.CTRLREMOTO_Resto()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Forwards the register request to the receipt control, when the control exists.
    ''' </summary>
    Private Sub _pbp_T14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbp_T14.Click

        Try

            If Not IsNothing(A012_Scontrino1) Then A012_Scontrino1.CTRLREMOTO_Registratore()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Toggles between ANAGRAFICHE and VENDITA. From any other state it always goes to ANAGRAFICHE.
    ''' </summary>
    Private Sub _pbp_X01_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_X01.Click, _pbp_X01.DoubleClick

        If A018_SplitScontrino1.Visible = True Then Exit Sub

        Try

            If Me._statoPannelloDinamico <> StatiPanDin.ANAGRAFICHE Then

                Me.ImpostaPannelloDinamico(StatiPanDin.ANAGRAFICHE)

            Else

                ' Without MAIN_VENDITA, a second press leaves the panel on ANAGRAFICHE instead of
                ' returning to the sale panel.
                If Libreria_Impostazioni._VG_UTENTE_permessi.MAIN_VENDITA Then

                    Me.ImpostaPannelloDinamico(StatiPanDin.VENDITA)

                End If

            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Toggles the settings panel. A second press sets DISATTIVO rather than returning to the
    ''' previous state.
    ''' </summary>
    Private Sub _pbp_X03_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_X03.Click, _pbp_X03.DoubleClick

        If A018_SplitScontrino1.Visible = True Then Exit Sub

        Try

            If Me._statoPannelloDinamico <> StatiPanDin.SETTAGGI Then

                Me.ImpostaPannelloDinamico(StatiPanDin.SETTAGGI)

            Else

                Me.ImpostaPannelloDinamico(StatiPanDin.DISATTIVO)

            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Toggles the documents panel between DOCUMENTI and DISATTIVO.
    ''' </summary>
    Private Sub _pbp_X04_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_X04.Click, _pbp_X04.DoubleClick

        If A018_SplitScontrino1.Visible = True Then Exit Sub

        Try

            If Me._statoPannelloDinamico <> StatiPanDin.DOCUMENTI Then

                Me.ImpostaPannelloDinamico(StatiPanDin.DOCUMENTI)

            Else

                Me.ImpostaPannelloDinamico(StatiPanDin.DISATTIVO)

            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Toggles the print panel between STAMPE and DISATTIVO.
    ''' </summary>
    Private Sub _pbp_X05_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_X05.Click, _pbp_X05.DoubleClick

        If A018_SplitScontrino1.Visible = True Then Exit Sub

        Try

            If Me._statoPannelloDinamico <> StatiPanDin.STAMPE Then

                Me.ImpostaPannelloDinamico(StatiPanDin.STAMPE)

            Else

                Me.ImpostaPannelloDinamico(StatiPanDin.DISATTIVO)

            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Logs the current operator out and requires a new login, refused while the split-receipt
    ''' control is visible.
    ''' </summary>
    Private Sub _pbp_X06_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_X06.Click, _pbp_X06.DoubleClick

        If A018_SplitScontrino1.Visible = True Then Exit Sub

        Try

            Me.ImpostaPannelloDinamico(StatiPanDin.DISATTIVO)

            ' Clears every operator global, so nothing from the previous user survives into the
            ' login dialog.
            Libreria_Impostazioni._VG_UTENTE_connesso = False
            Libreria_Impostazioni._VG_UTENTE_codice = ""
            Libreria_Impostazioni._VG_UTENTE_nome = ""
            Libreria_Impostazioni._VG_UTENTE_password = ""
            Libreria_Impostazioni._VG_UTENTE_tipologia = ""

            ' Replaces the permissions with an empty operator type. Checks such as
            ' TASTO_DOCUMENTIFISCALI fail until the next login fills them.
            Libreria_Impostazioni._VG_UTENTE_permessi = GETEMPTY_tipologiaOperatore()

            ' The SafePay device is shut down only when its state flag is on. Log-out is attempted
            ' only at diagnostic level 3.
            If _VG_SafePay_state Then
                ' LOG OFF DAL SAFE PAY NEL CAMBIO UTENTE
                If Libreria_Impostazioni._VG_SafePay_diagnostic = 3 Then
                    ' A result greater than zero is treated as a failed log-out. The message is
                    ' informational only, and shutdown continues.
                    If DISPOSITIVO_SafePay.SafePay_LogOut() > 0 Then
                        VisualizzazioneMessaggi.MSG_INFO("Log out dispositivo SafePay non riuscito.", True)
                    End If
                    _VG_SafePay_diagnostic = 2
                End If
                ' protocollo ko
                DISPOSITIVO_SafePay.SafePay_ProtocolStop()
                ' The protocol is stopped whatever the log-out result, and the diagnostic level
                ' ends at 0.
                _VG_SafePay_diagnostic = 1
                _VG_SafePay_diagnostic = 0
            End If

            ' The login form opens modally. Any result other than OK closes the application.
            Dim frmLog As New A005_LogForm(True)
            frmLog.ShowDialog()
            If frmLog.DialogResult <> Windows.Forms.DialogResult.OK Then
                ' Application.Exit is followed by End, so execution stops here and never reaches
                ' the panel reset below.
                Application.Exit()
                End
            End If

            ' After a successful login the sale panel is reopened, so it is rebuilt for the new
            ' operator.
            ImpostaPannelloDinamico(StatiPanDin.VENDITA)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the takeaway management form modally, with this form's layout suspended until the
    ''' dialog closes.
    ''' </summary>
    Private Sub _pbp_X08_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbp_X08.Click

        Try

            Me.SuspendLayout()

            Dim exForm As New Retail.A184_GestioneAsporto(Me, Nothing, 0, 0)
            exForm.ShowDialog(Me)

            Me.ResumeLayout()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Works only while the sale panel is shown. A short press searches for a menu to apply to the
    ''' receipt. A long press opens the menu registry.
    ''' </summary>
    Private Sub _pbp_X09_ClickPlus(ByVal sender As Object, ByVal e As System.EventArgs, ByVal longClick As Boolean) Handles _pbp_X09.ClickPlus

        Try

            If Me._statoPannelloDinamico <> StatiPanDin.VENDITA Then Exit Sub

            If Not longClick Then
                '' RICERCA PER ARTICOLO
                Me._IDMenuFromRicerca = ""
                ' _IDMenuFromRicerca was cleared just above and is read after the dialog closes,
                ' so only an id set while this search was open gets applied.
                If IsNothing(Me._frmRicerca) Then
                    ' stati passati al form disattivo 
                    Me._ricercaMODE = 0
                    Me._frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 2, 1, Nothing)
                    Me._frmRicerca.ShowDialog(Me)
                    Me._frmRicerca.Dispose()
                    Me._frmRicerca = Nothing
                Else
                    Me._frmRicerca.Close()
                End If
                ' A blank id, for example after closing the search without choosing or after the
                ' Close branch, leaves the receipt unchanged.
                If Me._IDMenuFromRicerca.Trim = "" Then
                    Exit Sub
                End If
                ' The id is upper-cased and trimmed before being applied, so " m12 " is passed as
                ' "M12".
                A012_Scontrino1.CTRLREMOTO_ApplicaMenu(Me._IDMenuFromRicerca.ToUpper.Trim)
            Else
                ' MENU ANAGRAFICA
                Me.SuspendLayout()
                ' The menu registry form opens modally, with layout suspended until it closes.
                Dim exForm As New Retail.B026_MenuAnagrafica(Me, Nothing, 0, 0)
                exForm.ShowDialog(Me)
                Me.ResumeLayout()
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

#End Region

#End Region

#Region " Dichiarazioni Private "

#Region " Pulsanti - Order Manager - Ristorante "

#Region " Frm Ristorante "

#End Region

#End Region

#End Region

End Class
