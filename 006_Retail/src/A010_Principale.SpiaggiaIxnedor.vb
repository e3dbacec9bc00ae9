' Runs the beach section of the main form. It opens each beach management window as a modal dialog
' and links the beach map and console controls to each other and to the booking window. Each
' OPEN_SPIAGGIA method clears a SPIAGGIA panel button flag through the form's two-key default
' property, shows its window and disposes it. The shared FormClosed handler sets that flag back
' and sets the form field to Nothing. Map and console events open the booking window for a clicked
' object code, change the shown date, toggle display modes or call aggiornaControlliIxnedor to
' refresh both controls.
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneErrori
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.VisualizzazioneMessaggi.Messaggi
Imports ElriTor.GestioneTastiWindows.KeyboardEvents
Imports ElriTor.Values.enumerator
Imports ElriTor.GestioneFiles
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Timers
Imports System.Windows.Forms
Imports ElriTor

Partial Public Class A010_Principale
    Inherits Form

#Region "Gestione Spiaggia"
    ''' <summary>
    ''' Shared FormClosed handler for all ten beach windows. It identifies each window by its Name
    ''' property, not its type, so each Case string must match the Name that window sets. A window
    ''' whose Name matches no Case keeps its button flag cleared and its field set. ShowDialog
    ''' raises FormClosed before it returns, so this runs before the matching OPEN_SPIAGGIA method
    ''' resumes.
    ''' </summary>
    Public Sub CLOSE_MDI_Form_SPIAGGIA(ByVal sender As System.Object, ByVal e As FormClosedEventArgs) _
    Handles _frmSpiaggiaContatti.FormClosed, _frmSpiaggiaStampe.FormClosed, _frmSpiaggiaPrenotazioni.FormClosed, _
    _frmSpiaggiaConfiguraMappa.FormClosed, _frmSpiaggiaIngressi.FormClosed, _frmSpiaggiaListini.FormClosed, _
    _frmSpiaggiaStagioni.FormClosed, _frmSpiaggiaOggetti.FormClosed, _frmSpiaggiaAccessori.FormClosed, _
    _frmSpiaggiaConvenzioni.FormClosed

        Try
            Select Case DirectCast(sender, Control).Name
                Case "SpiaggiaContatti"
                    ' The button number in each Case must be the same one its OPEN_SPIAGGIA method
                    ' cleared, or the button flag for that window stays False after it closes.
                    Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_01) = True
                    _frmSpiaggiaContatti = Nothing
                Case "P050_SpiaggiaStampe"
                    Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_03) = True
                    _frmSpiaggiaStampe = Nothing
                Case "SpiaggiaPrenotazioni"
                    Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_04) = True
                    _frmSpiaggiaPrenotazioni = Nothing
                    ' This is the only Case that refreshes the map and console, since bookings may
                    ' have changed while this window was open.
                    aggiornaControlliIxnedor()
                Case "SpiaggiaConfiguraMappa"
                    Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_05) = True
                    _frmSpiaggiaConfiguraMappa = Nothing
                Case "SpiaggiaIngressi"
                    Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_06) = True
                    _frmSpiaggiaIngressi = Nothing
                Case "SpiaggiaListini"
                    Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_07) = True
                    _frmSpiaggiaListini = Nothing
                Case "SpiaggiaStagioni"
                    Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_08) = True
                    _frmSpiaggiaStagioni = Nothing
                Case "SpiaggiaOggetti"
                    Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_09) = True
                    _frmSpiaggiaOggetti = Nothing
                Case "SpiaggiaAccessori"
                    Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_10) = True
                    _frmSpiaggiaAccessori = Nothing
                Case "SpiaggiaConvenzioni"
                    Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_11) = True
                    _frmSpiaggiaConvenzioni = Nothing
            End Select

            ' A False result from Clean_GC is turned into an exception, so it is reported through
            ' the same MSG_ERR path as any other failure in this handler.
            If GestioneMemoria.Clean_GC = False Then Throw New Exception(ERROR_CLEAR_HM)


        Catch ex As Exception
            ' Errors are traced with the global error root and mode and then shown. This handler
            ' does not rethrow them, so they do not propagate back into the closing window.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the contacts window modally. Unlike the other windows, it passes Me twice to the
    ''' constructor and calls ShowDialog without an owner. The button flag is cleared before the
    ''' window is built. CLOSE_MDI_Form_SPIAGGIA restores it on close, and the Catch restores it if
    ''' building or showing the window fails.
    ''' </summary>
    Public Sub OPEN_SPIAGGIA_Clienti()
        Try
            Cursor.Current = Cursors.WaitCursor
            ' Layout of the main form stays suspended for the whole modal session. It is resumed
            ' afterwards, on success and in the Catch alike.
            Me.SuspendLayout()

            Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_01) = False
            _frmSpiaggiaContatti = New SpiaggiaContatti(Me, Me)
            ' The local variable keeps a reference for Dispose because the FormClosed handler sets
            ' _frmSpiaggiaContatti to Nothing before ShowDialog returns. Calling Dispose through
            ' the field would hit Nothing.
            Dim frm As Form = _frmSpiaggiaContatti
            _frmSpiaggiaContatti.ShowDialog()
            frm.Dispose()

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' The flag must be restored here when construction fails, because no FormClosed event
            ' is raised for a window that never opened.
            Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_01) = True
            Me.ResumeLayout()
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same open and close pattern as OPEN_SPIAGGIA_Clienti, but passes the main form
    ''' as owner to ShowDialog.
    ''' </summary>
    Public Sub OPEN_SPIAGGIA_Stampe()
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_03) = False
            _frmSpiaggiaStampe = New P050_SpiaggiaStampe(Me)
            Dim frm As Form = _frmSpiaggiaStampe
            _frmSpiaggiaStampe.ShowDialog(Me)
            frm.Dispose()

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_03) = True
            Me.ResumeLayout()
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the booking window from the menu. While _frmSpiaggiaPrenotazioni is set, the map and
    ''' console handlers below test it and do not open a second booking window. Its close also
    ''' refreshes the map and console.
    ''' </summary>
    Public Sub OPEN_SPIAGGIA_Prenotazioni()
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_04) = False
            _frmSpiaggiaPrenotazioni = New SpiaggiaPrenotazioni(Me)
            Dim frm As Form = _frmSpiaggiaPrenotazioni
            _frmSpiaggiaPrenotazioni.ShowDialog()
            frm.Dispose()


            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_04) = True
            Me.ResumeLayout()
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Uses Pulsante_05. If the button used here changes, the matching Case in
    ''' CLOSE_MDI_Form_SPIAGGIA must change with it.
    ''' </summary>
    Public Sub OPEN_SPIAGGIA_ConfiguraMappa()
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_05) = False
            _frmSpiaggiaConfiguraMappa = New SpiaggiaConfiguraMappa(Me)
            Dim frm As Form = _frmSpiaggiaConfiguraMappa
            _frmSpiaggiaConfiguraMappa.ShowDialog()
            frm.Dispose()

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_05) = True
            Me.ResumeLayout()
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for the entries window on Pulsante_06, with a local reference kept for Dispose.
    ''' </summary>
    Public Sub OPEN_SPIAGGIA_Ingressi()
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_06) = False
            _frmSpiaggiaIngressi = New SpiaggiaIngressi(Me)
            Dim frm As Form = _frmSpiaggiaIngressi
            _frmSpiaggiaIngressi.ShowDialog()
            frm.Dispose()

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_06) = True
            Me.ResumeLayout()
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for the price list window on Pulsante_07.
    ''' </summary>
    Public Sub OPEN_SPIAGGIA_Listini()
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_07) = False
            _frmSpiaggiaListini = New SpiaggiaListini(Me)
            Dim frm As Form = _frmSpiaggiaListini
            _frmSpiaggiaListini.ShowDialog()
            frm.Dispose()

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_07) = True
            Me.ResumeLayout()
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for the seasons window on Pulsante_08.
    ''' </summary>
    Public Sub OPEN_SPIAGGIA_Stagioni()
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_08) = False
            _frmSpiaggiaStagioni = New SpiaggiaStagioni(Me)
            Dim frm As Form = _frmSpiaggiaStagioni
            _frmSpiaggiaStagioni.ShowDialog()
            frm.Dispose()


            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_08) = True
            Me.ResumeLayout()
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for the objects window on Pulsante_09.
    ''' </summary>
    Public Sub OPEN_SPIAGGIA_Oggetti()
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_09) = False
            _frmSpiaggiaOggetti = New SpiaggiaOggetti(Me)
            Dim frm As Form = _frmSpiaggiaOggetti
            _frmSpiaggiaOggetti.ShowDialog()
            frm.Dispose()


            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_09) = True
            Me.ResumeLayout()
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for the accessories window on Pulsante_10.
    ''' </summary>
    Public Sub OPEN_SPIAGGIA_Accessori()
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_10) = False
            _frmSpiaggiaAccessori = New SpiaggiaAccessori(Me)
            Dim frm As Form = _frmSpiaggiaAccessori
            _frmSpiaggiaAccessori.ShowDialog()
            frm.Dispose()


            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_10) = True
            Me.ResumeLayout()
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for the agreements window on Pulsante_11, which is the highest button number
    ''' this file uses.
    ''' </summary>
    Public Sub OPEN_SPIAGGIA_Convenzioni()
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_11) = False
            _frmSpiaggiaConvenzioni = New SpiaggiaConvenzioni(Me)
            Dim frm As Form = _frmSpiaggiaConvenzioni
            _frmSpiaggiaConvenzioni.ShowDialog()
            frm.Dispose()


            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Me(StatiPanDin.SPIAGGIA, PulsantiPanDin.Pulsante_11) = True
            Me.ResumeLayout()
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region


#Region "Gestione Ixnedor"

    ''' <summary>
    ''' Shows or hides the console and switches its occupancy refresh timer with it. The timer is
    ''' started only after the console becomes visible and is stopped before the console is hidden.
    ''' aggiungi is ByRef but is never assigned here, so the caller's variable is left unchanged.
    ''' </summary>
    Private Sub aggiungiRimuoviConsoleIxnedor(ByRef aggiungi As Boolean)
        Try

            If aggiungi Then
                _consoleIxnedor.Visible = True
                _consoleIxnedor.ImpostaTimerAggiornamentoOccupati = True
            Else
                _consoleIxnedor.ImpostaTimerAggiornamentoOccupati = False
                _consoleIxnedor.Visible = False
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' On show, the map date is set to today at midnight, because the date is built from only year,
    ''' month and day. The map is given insertion mode -255, and both values are set before
    ''' caricaMatriceMappa reloads it. Hiding only changes Visible, so the previous date and mode
    ''' remain.
    ''' </summary>
    Private Sub aggiungiRimuoviMappaIxnedor(ByRef aggiungi As Boolean)
        Try

            If aggiungi Then
                _mappaIxnedor.Visible = True
                _mappaIxnedor.dataVisualizzata = New Date(Now.Year, Now.Month, Now.Day)
                _mappaIxnedor.modalitaInserimento = -255
                _mappaIxnedor.caricaMatriceMappa()
            Else
                _mappaIxnedor.Visible = False
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Handles a click on a map object. Codes 1001 to 1999 go to the Ombrellone calls, 2001 to 2999
    ''' to Cabina and 3001 to 3999 to Sito. Exact thousands and codes from 4000 up skip the booking
    ''' logic. In both branches the console is then updated with the code and 10.
    ''' </summary>
    Private Sub _mappaIxnedor_oggettoClickMapMode(ByVal codiceOggetto As Integer, ByVal statoOggetto As Integer) Handles _mappaIxnedor.oggettoClickMapMode
        Try

            ' For example, code 2005 passes the second test and, with state 0, is looked up
            ' through getCodiceImpegnoCabinaByCode. Code 2000 fails all three tests and goes
            ' straight to the Else.
            If (codiceOggetto > 1000 And codiceOggetto < 2000) Or (codiceOggetto > 2000 And codiceOggetto < 3000) Or (codiceOggetto > 3000 And codiceOggetto < 4000) Then
                ' A window opens only when no booking form is referenced and the clicked code
                ' equals the console's _codiceNumericoOggetto. VB And evaluates both sides, so the
                ' console field is read even when a booking form exists.
                If IsNothing(_frmSpiaggiaPrenotazioni) And _consoleIxnedor._codiceNumericoOggetto = codiceOggetto Then
                    ' State 0 opens the existing booking for the console's displayed date, if
                    ' there is one. State -10 opens a new booking with the object already added.
                    ' Any other state opens nothing.
                    Select Case statoOggetto
                        Case 0
                            _frmSpiaggiaPrenotazioni = New SpiaggiaPrenotazioni(Me)
                            Dim codicePrenotazione As String = ""
                            Select Case codiceOggetto

                                Case 1001 To 1999
                                    ' The numeric code is first converted to the object code with
                                    ' getCodiceOggettoByCodiceNumerico. The lookup uses the
                                    ' console's DataVisualizzata, not the map's date.
                                    codicePrenotazione = _consoleIxnedor.getCodiceImpegnoOmbrelloneByCode(_consoleIxnedor.getCodiceOggettoByCodiceNumerico(codiceOggetto), _consoleIxnedor.DataVisualizzata)
                                Case 2001 To 2999
                                    codicePrenotazione = _consoleIxnedor.getCodiceImpegnoCabinaByCode(_consoleIxnedor.getCodiceOggettoByCodiceNumerico(codiceOggetto), _consoleIxnedor.DataVisualizzata)
                                Case 3001 To 3999
                                    codicePrenotazione = _consoleIxnedor.getCodiceImpegnoSitoByCode(_consoleIxnedor.getCodiceOggettoByCodiceNumerico(codiceOggetto), _consoleIxnedor.DataVisualizzata)

                            End Select
                            ' An empty code means no booking was found, so the window opens
                            ' without a PrenotazioneSpiaggia assigned.
                            If codicePrenotazione <> "" Then
                                'modifica una sezione sola
                                Dim gestRec As New Z010_RicercaGeneralizzata(Me)
                                _frmSpiaggiaPrenotazioni.PrenotazioneSpiaggia = gestRec.GetFullPrenotazioneSpiaggiaByCode(codicePrenotazione)
                                gestRec = Nothing
                            End If

                            ' As in the OPEN methods, the local reference survives the close
                            ' handler setting the field to Nothing. That handler also refreshes
                            ' the map and console.
                            Dim frm As Form = _frmSpiaggiaPrenotazioni
                            _frmSpiaggiaPrenotazioni.ShowDialog(Me)
                            frm.Dispose()
                        Case -10
                            _frmSpiaggiaPrenotazioni = New SpiaggiaPrenotazioni(Me)

                            Select Case codiceOggetto
                                Case 1001 To 1999
                                    'da visual pittore la prima volta che viene cliccato aggiunge a pren
                                    _frmSpiaggiaPrenotazioni.aggiungiOmbrellone(_consoleIxnedor.getCodiceOggettoByCodiceNumerico(codiceOggetto))
                                Case 2001 To 2999
                                    _frmSpiaggiaPrenotazioni.aggiungiCabina(_consoleIxnedor.getCodiceOggettoByCodiceNumerico(codiceOggetto))
                                Case 3001 To 3999
                                    _frmSpiaggiaPrenotazioni.aggiungiSito(_consoleIxnedor.getCodiceOggettoByCodiceNumerico(codiceOggetto))
                            End Select

                            Dim frm As Form = _frmSpiaggiaPrenotazioni
                            _frmSpiaggiaPrenotazioni.ShowDialog(Me)
                            frm.Dispose()

                    End Select
                End If

                ' This runs after any dialog has closed, so the console update reflects changes
                ' made in it.
                _consoleIxnedor.aggiornaConsole(codiceOggetto, 10)
            Else
                _consoleIxnedor.aggiornaConsole(codiceOggetto, 10)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the map on the console's new date. Both VisualizzaUscenti flags are cleared, the map's
    ''' dataVisualizzata is set, and both controls are refreshed. With no map, only the console flag
    ''' is cleared and no refresh happens.
    ''' </summary>
    Private Sub _consoleIxnedor_dataCambiata(ByVal nuovaData As Date) Handles _consoleIxnedor.dataCambiata
        Try
            _consoleIxnedor.VisualizzaUscenti = False

            If IsNothing(_mappaIxnedor) Then Exit Sub
            _mappaIxnedor.VisualizzaUscenti = False
            If Not IsNothing(_mappaIxnedor) Then _mappaIxnedor.dataVisualizzata = nuovaData

            aggiornaControlliIxnedor()


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _consoleIxnedor_tastoNpressed() Handles _consoleIxnedor.tastoNPressed
        Try
            ' Each press flips the map's number display mode, and the refresh then redraws the map
            ' in the new mode.
            _mappaIxnedor.modalitaVisualizzazioneNumeri = Not _mappaIxnedor.modalitaVisualizzazioneNumeri
            aggiornaControlliIxnedor()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _consoleIxnedor_tastoChiudiPressed() Handles _consoleIxnedor.tastoChiudiPressed
        Try
            ' Reuses the main form's close button handler with Nothing as sender and arguments, so
            ' that handler must not depend on either of them.
            _pbp_CloseForm_Click(Nothing, Nothing)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same booking logic as a map click, with three differences. There is no check
    ''' against the console's current code. States 0, 1 and 2 all open the existing booking. The
    ''' console is updated with 20 only for codes in the three ranges, and other codes do nothing.
    ''' </summary>
    Private Sub _consoleIxnedor_tastoPrenotazioniPressed(ByVal codiceOggetto As Integer, ByVal statoOggetto As Integer) Handles _consoleIxnedor.tastoPrenotazioniPressed
        Try

            If (codiceOggetto > 1000 And codiceOggetto < 2000) Or (codiceOggetto > 2000 And codiceOggetto < 3000) Or (codiceOggetto > 3000 And codiceOggetto < 4000) Then

                If IsNothing(_frmSpiaggiaPrenotazioni) Then 'apri nuova prenotazione
                    Select Case statoOggetto
                        Case 0, 1, 2
                            _frmSpiaggiaPrenotazioni = New SpiaggiaPrenotazioni(Me)
                            Dim codicePrenotazione As String = ""
                            Select Case codiceOggetto

                                Case 1001 To 1999
                                    codicePrenotazione = _consoleIxnedor.getCodiceImpegnoOmbrelloneByCode(_consoleIxnedor.getCodiceOggettoByCodiceNumerico(codiceOggetto), _consoleIxnedor.DataVisualizzata)
                                Case 2001 To 2999
                                    codicePrenotazione = _consoleIxnedor.getCodiceImpegnoCabinaByCode(_consoleIxnedor.getCodiceOggettoByCodiceNumerico(codiceOggetto), _consoleIxnedor.DataVisualizzata)
                                Case 3001 To 3999
                                    codicePrenotazione = _consoleIxnedor.getCodiceImpegnoSitoByCode(_consoleIxnedor.getCodiceOggettoByCodiceNumerico(codiceOggetto), _consoleIxnedor.DataVisualizzata)

                            End Select
                            If codicePrenotazione <> "" Then
                                'modifica una sezione sola
                                Dim gestRec As New Z010_RicercaGeneralizzata(Me)
                                _frmSpiaggiaPrenotazioni.PrenotazioneSpiaggia = gestRec.GetFullPrenotazioneSpiaggiaByCode(codicePrenotazione)
                                gestRec = Nothing
                            End If

                            Dim frm As Form = _frmSpiaggiaPrenotazioni
                            _frmSpiaggiaPrenotazioni.ShowDialog(Me)
                            frm.Dispose()
                        Case -10
                            _frmSpiaggiaPrenotazioni = New SpiaggiaPrenotazioni(Me)
                            Select Case codiceOggetto
                                Case 1001 To 1999
                                    _frmSpiaggiaPrenotazioni.aggiungiOmbrellone(_consoleIxnedor.getCodiceOggettoByCodiceNumerico(codiceOggetto))
                                Case 2001 To 2999
                                    _frmSpiaggiaPrenotazioni.aggiungiCabina(_consoleIxnedor.getCodiceOggettoByCodiceNumerico(codiceOggetto))
                                Case 3001 To 3999
                                    _frmSpiaggiaPrenotazioni.aggiungiSito(_consoleIxnedor.getCodiceOggettoByCodiceNumerico(codiceOggetto))
                            End Select
                            Dim frm As Form = _frmSpiaggiaPrenotazioni
                            _frmSpiaggiaPrenotazioni.ShowDialog(Me)
                            frm.Dispose()
                    End Select
                End If
                ' This runs after any dialog closes, and only for codes that passed the range
                ' test.
                _consoleIxnedor.aggiornaConsole(codiceOggetto, 20)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _consoleIxnedor_tastoAggiornaPressed() Handles _consoleIxnedor.tastoAggiornaPressed
        Try
            ' Clearing VisualizzaUscenti on both controls before the refresh puts them back in the
            ' normal view.
            _consoleIxnedor.VisualizzaUscenti = False
            _mappaIxnedor.VisualizzaUscenti = False
            aggiornaControlliIxnedor()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _consoleIxnedor_tastoBarPressed() Handles _consoleIxnedor.tastoBarPressed
        Try
            ' Switches the dynamic panel away from the beach to the VENDITA state.
            ImpostaPannelloDinamico(StatiPanDin.VENDITA)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _consoleIxnedor_statoImpegniChanged() Handles _consoleIxnedor.statoImpegniChanged
        Try
            ' Any change in the console's booking state is mirrored by refreshing the map and
            ' console together.
            aggiornaControlliIxnedor()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region

End Class
