' Maintains three linked sets of data behind three tab panels: a list of courses kept in a
' user-defined order, the articles attached to each course (either statically, per weekday or per
' calendar date), and menus built from courses with quantities and a sale price. Each tab follows
' the same cycle. AGGIORNA_DATI_1/2/3 reload controls and lists from the entity objects, and each
' ListBox is paired with an array that holds the row IDs at the same indexes. On saving, INNESTO
' copies the controls into the entity, CONTROLLO validates, then the entity is inserted or updated
' and replaced with a blank one. Search and keypad dialogs are modal and report back through
' events into fields that are read once ShowDialog returns. The global
' _VG_MENU_ModalitaConfigurazione is written from the radio buttons and decides both the
' configuration view and the menu preview and print.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports ElriTor

Public Class B026_MenuAnagrafica

#Region "Dichiarazioni"

    Private Const NOMEFORM As String = "B026_MenuAnagrafica" ' COSTANTE CONTENENTE IL NOME DELLA FORM
    Private Const MSGPREFX As String = "XXXX"
    ''' <summary>
    ''' Created in the constructor and disposed in Me_FormClosed, so the rescaler lives exactly as
    ''' long as the form.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing
    ''' <summary>
    ''' Only set as MdiParent when not Nothing; without a container the MDI offsets below are forced
    ''' to zero so the rescaler adds nothing for them.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Course being edited on the registry tab. A blank ID means a new record: the save button then
    ''' reads INSERISCI and the delete button is hidden.
    ''' </summary>
    Private _PORTATA As New Entita_PORTATA("")
    ''' <summary>
    ''' Parallel to _lsbPortate: the ID at index i belongs to the course shown at list index i. It
    ''' is Nothing when the query returned no rows.
    ''' </summary>
    Private _matriceIDPortate() As String = Nothing
    ''' <summary>
    ''' Weekday used in mode 1, on the DayOfWeek scale (Sunday = 0 through Saturday = 6). _btnINC
    ''' and _btnDEC wrap it within that range.
    ''' </summary>
    Private _configurazioneGIORNO As Byte = CByte(Now.DayOfWeek)
    ''' <summary>
    ''' Date used in mode 2. It starts at today's date with no time part and is moved one day at a
    ''' time or set from the date selector.
    ''' </summary>
    Private _configurazioneDATA As Date = Now.Date

    ''' <summary>
    ''' Course selected on the configuration tab. It is kept apart from _PORTATA so the registry tab
    ''' and the configuration tab hold independent selections.
    ''' </summary>
    Private _PORTATA2 As New Entita_PORTATA("")
    Private _matriceIDPortate2() As String = Nothing

    ''' <summary>
    ''' Filled by a search form's valoreConfermato handler while that form is shown modally, then
    ''' read once ShowDialog returns. An empty value means nothing was picked.
    ''' </summary>
    Private _CODARTICOLOfromRicerca As String = ""
    ''' <summary>
    ''' Parallel to _lsbArticoli. codice holds the configuration row ID used for deletion, and
    ''' denominazione holds that row's CODARTICOLO, which is used for the duplicate check and the
    ''' code label.
    ''' </summary>
    Private _matriceElencoArticoli() As voceElencoArticoli = Nothing
    Private Structure voceElencoArticoli
        Dim codice As String
        Dim denominazione As String
    End Structure

    ''' <summary>
    ''' Menu being composed. Its MATRICE_MENU_COMPONENTI array is edited in memory: added courses
    ''' are inserted in course order and removed ones are only flagged LOGICALDELETED.
    ''' </summary>
    Private _MENU As New Entita_MENU("")
    ''' <summary>
    ''' Course ID returned by the search in mode 2; read by _btnAggiungiPortataMenu_Click after the
    ''' dialog closes.
    ''' </summary>
    Private _CODPORTATAfromRicerca As String = ""
    ''' <summary>
    ''' Declared WithEvents so the keypad's confirm and cancel events reach the handlers below. It
    ''' exists only while the price dialog is open.
    ''' </summary>
    Friend WithEvents _tastNum As TastierinoNumericoNEW
    ''' <summary>
    ''' Filled by the keypad events and checked in _lblPrezzo_Click after the dialog, which resets
    ''' both buffers before each use.
    ''' </summary>
    Private _bufferTastierino As Decimal
    Private _bufferAnnulloTastierino As Boolean
#End Region

#Region "Inizializzazione maschera"

    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, offsetMDIX As Decimal, offsetMDIY As Decimal)
        Try
            InitializeComponent()
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' The form is sized at 900x550 first, and those same figures are passed to the
            ' rescaler together with a 1024x768 reference size.
            With Me
                .Width = 900
                .Height = 550
                Dim oldX As Decimal = 8.25D
                .Font = New Font(.Font.FontFamily, CSng(oldX), .Font.Style)
                .Location = New Point(62, 109)
                If IsNothing(._contenitoreMDI) = False Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' GESTIONE DIMENSIONI INIZIALI FORM
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, _
                         New Decimal(1024), New Decimal(768), _
                         _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                         _VG_SCALING_bordoHeightFTW, _
                         _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, _
                         900, 550)

            ' Images and texts are loaded only after InitializeComponent and the rescaler exist,
            ' since both act on the form's controls.
            CaricaImmagini()
            CaricaTesti()

            ' When the global error mode equals 144, the ID labels of all three tabs are made
            ' visible; with any other value they keep their designer visibility.
            If _VG_errMode = 144 Then
                _lblID.Visible = True
                _lblIDPortata.Visible = True
                _lblCODArticolo.Visible = True
                _lblIDMenu.Visible = True
                _lblIDPortataSelezionata.Visible = True
            End If

            'PORTATE CONFIGURAZIONE
            Dim modalitaSalvata As Integer = CInt(_VG_MENU_ModalitaConfigurazione)
            ' The saved mode is read into modalitaSalvata before this call because _btnTAB_Click
            ' runs AGGIORNA_DATI_2 without inhibition, which rewrites the global mode from
            ' whichever radio happens to be checked at that moment. The form opens on the menu
            ' composition tab.
            _btnTAB_Click(_btnComposizioneMenu, Nothing)
            AGGIORNA_DATI_1()
            ' Checking a radio raises _radioCHANGE_CheckedChanged, which clears the course
            ' selection and stores the mode again from the radio. If the wanted radio is already
            ' checked, no event fires.
            Select Case modalitaSalvata
                Case 1
                    _rdbGiornaliero.Checked = True
                Case 2
                    _rdbPerData.Checked = True
                Case Else
                    _rdbStatico.Checked = True
            End Select
            ' Passing True refreshes the configuration tab without writing the mode back from the
            ' radios, so the value just restored stays in effect.
            AGGIORNA_DATI_2(True)
            ' The menu preview is rebuilt last so that it uses the mode restored above.
            AGGIORNA_DATI_3()

            ' Sends an END keystroke to whichever control holds focus, as _btnTAB_Click also does
            ' after every tab switch.
            System.Windows.Forms.SendKeys.Send("{END}")

        Catch ex As Exception
            ' As in most methods of this form, exceptions are caught and passed through TraceErr
            ' to MSG_ERR, so they are reported rather than escaping the event.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   Gestione Menù..."
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Releases the rescaler first and then asks Clean_GC to clear the heap. A False result is
    ''' raised as an exception so that it reaches the same error report.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' DISPOSIZIONE FORM
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' RESET HEAP
            If Clean_GC() = False Then Throw New Exception(ERROR_CLEAR_HM)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Try


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        Try
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "PORTATE: anagrafica"

    ''' <summary>
    ''' Copies _PORTATA into the ID label and the name box and sets the buttons to insert or update
    ''' mode. Passing True skips reloading the list: the selection handler does this so the list,
    ''' and the row just clicked, are not rebuilt beneath it.
    ''' </summary>
    Private Sub AGGIORNA_DATI_1(Optional ByVal inibisciAggiornamentoLista As Boolean = False)
        Try
            With Me
                ._lblID.Text = ._PORTATA.ID
                ._txtDenominazione.Text = ._PORTATA.DENOMINAZIONE

                If inibisciAggiornamentoLista = False Then AggiornaElencoPortate()

                ' A blank ID means an unsaved course: the delete button is hidden and the order
                ' buttons are drawn grey, because there is no stored order to move.
                If ._PORTATA.ID.Trim = "" Then
                    ._btnInserisciPortata.Text = "INSERISCI"
                    ._btnEliminaPortata.Visible = False
                    ._btnUP.ForeColor = Color.FromArgb(64, 64, 64)
                    ._btnUP.BackColor = Color.Silver
                    ._btnDOWN.ForeColor = Color.FromArgb(64, 64, 64)
                    ._btnDOWN.BackColor = Color.Silver
                Else
                    ._btnInserisciPortata.Text = "AGGIORNA"
                    ._btnEliminaPortata.Visible = True
                    ._btnUP.ForeColor = Color.Blue
                    ._btnUP.BackColor = Color.LightSteelBlue
                    ._btnDOWN.ForeColor = Color.Blue
                    ._btnDOWN.BackColor = Color.LightSteelBlue
                End If

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Only the denomination is editable. The ID stays as loaded, which is what decides between
    ''' insert and update when saving.
    ''' </summary>
    Private Sub INNESTO_DATI_1()
        Try
            With Me
                ._PORTATA.DENOMINAZIONE = ._txtDenominazione.Text
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' The result is set to True before the Try, so only a blank denomination returns False. If the
    ''' check itself throws, the error is reported and True is returned.
    ''' </summary>
    Private Function CONTROLLO_DATI_1() As Boolean
        CONTROLLO_DATI_1 = True
        Try
            If _txtDenominazione.Text.Trim = "" Then
                MSG_INFO("Inserire una DENOMINAZIONE valida per il fornitore", True)
                _txtDenominazione.Focus()
                Return False
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Function

    ''' <summary>
    ''' Saving is a single pass: copy the field into the entity, validate, insert when there is no
    ''' ID or update otherwise. Then reset to a blank course and reload the list so the change
    ''' appears in ORDINE position.
    ''' </summary>
    Private Sub _btnInserisciPortata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnInserisciPortata.Click
        Try
            INNESTO_DATI_1()
            If CONTROLLO_DATI_1() = False Then Exit Sub

            If _PORTATA.ID.Trim = "" Then
                _PORTATA.InserisciEntitaNelDB(Nothing, Nothing)
            Else
                _PORTATA.AggiornaEntitaNelDB(Nothing, Nothing)
            End If

            ' Dropping the saved entity returns the tab to a new, blank record, which also
            ' switches the button back to INSERISCI in AGGIORNA_DATI_1.
            _PORTATA = Nothing
            _PORTATA = New Entita_PORTATA("")

            AGGIORNA_DATI_1()

            _txtDenominazione.Focus()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Deletion asks for confirmation first; answering no leaves both the entity and the list
    ''' unchanged.
    ''' </summary>
    Private Sub _btnEliminaPortata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnEliminaPortata.Click
        Try
            If MSG_QUESTION("Eliminare la PORTATA?", True) = False Then Exit Sub
            _PORTATA.EliminaEntitaNelDB(Nothing, Nothing)

            _PORTATA = Nothing
            _PORTATA = New Entita_PORTATA("")

            AGGIORNA_DATI_1()

            _txtDenominazione.Focus()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the editor without touching the database; the list is reloaded as a side effect of
    ''' AGGIORNA_DATI_1.
    ''' </summary>
    Private Sub _btnCancellaPortata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCancellaPortata.Click
        Try
            _PORTATA = Nothing
            _PORTATA = New Entita_PORTATA("")

            AGGIORNA_DATI_1()

            _txtDenominazione.Focus()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Queries the courses, sorts them by ORDINE ascending and rebuilds both the ListBox and its ID
    ''' array in the same loop, so the two stay aligned by index. For example, rows with ORDINE 1
    ''' and 2 appear as items 0 and 1, and their IDs are stored in _matriceIDPortate(0) and (1).
    ''' </summary>
    Private Sub AggiornaElencoPortate()
        Try
            ' Get DataTable
            Dim righe() As DataRow = Entita_PORTATA.GetDataTableEntita("", 1).Select("", "ORDINE ASC")

            ' Update ListBox
            _lsbPortate.Items.Clear()
            _matriceIDPortate = Nothing
            ' The array is only dimensioned when rows exist. With zero rows the loop body never
            ' runs, so the Nothing array is never indexed.
            If righe.Length > 0 Then ReDim _matriceIDPortate(righe.Length - 1)
            Dim count As Integer = 0
            For Each drGruppoTouch As DataRow In righe
                Dim key As String = CStr(drGruppoTouch.Item("DENOMINAZIONE"))
                _lsbPortate.Items.Add(key)
                _matriceIDPortate(count) = CStr(drGruppoTouch("ID"))
                count = count + 1
            Next
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the clicked course by the ID stored at the same index. With no selection (-1) it falls
    ''' back to a blank course. In both cases True is passed so the list is not rebuilt while it is
    ''' being clicked.
    ''' </summary>
    Private Sub _lsbPortate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lsbPortate.SelectedIndexChanged
        Try
            Dim codEntita As String
            If _lsbPortate.SelectedIndex > -1 Then
                _PORTATA = Nothing
                codEntita = _matriceIDPortate(_lsbPortate.SelectedIndex)
                _PORTATA = New Entita_PORTATA(codEntita)
                AGGIORNA_DATI_1(True)
            Else
                _PORTATA = Nothing
                _PORTATA = New Entita_PORTATA("")
                AGGIORNA_DATI_1(True)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Only a selected row that is not first can move up. After the order change the list is
    ''' reloaded in ORDINE order, and index selezionato - 1 is selected again, which reloads
    ''' _PORTATA from the ID now at that position. For example, the course at row 2 ends with row 1
    ''' selected.
    ''' </summary>
    Private Sub _btnUP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnUP.Click
        Try
            Dim selezionato As Integer

            selezionato = _lsbPortate.SelectedIndex
            If selezionato > 0 Then
                _PORTATA.DiminuisciOrdine()

                AGGIORNA_DATI_1()
                _lsbPortate.SelectedIndex = selezionato - 1
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Allowed only when a row is selected and it is not the last one. With 4 items, rows 0 to 2
    ''' can move down, and row selezionato + 1 is selected after the reload.
    ''' </summary>
    Private Sub _btnDOWN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnDOWN.Click
        Try
            Dim selezionato As Integer

            selezionato = _lsbPortate.SelectedIndex
            If selezionato > -1 AndAlso selezionato < _lsbPortate.Items.Count - 1 Then
                _PORTATA.AumentaOrdine()

                AGGIORNA_DATI_1()
                _lsbPortate.SelectedIndex = selezionato + 1
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "PORTATE: configurazione"

    ''' <summary>
    ''' Refreshes the configuration tab. The first flag, when False, stores the mode from the radios
    ''' (1 daily, 2 by date, 0 otherwise). The second flag skips reloading the course list. The
    ''' article list is always reloaded at the end for the current course, mode, day and date.
    ''' </summary>
    Private Sub AGGIORNA_DATI_2(Optional ByVal inibisciAggiornamentoRadio As Boolean = False, Optional ByVal inibisciAggiornamentoLista As Boolean = False)
        Try
            With Me
                If inibisciAggiornamentoRadio = False Then
                    If ._rdbGiornaliero.Checked Then
                        _VG_MENU_ModalitaConfigurazione_SET(1)
                    ElseIf ._rdbPerData.Checked Then
                        _VG_MENU_ModalitaConfigurazione_SET(2)
                    Else
                        _VG_MENU_ModalitaConfigurazione_SET(0)
                    End If
                End If

                ' Only modes 1 and 2 show the day/date label and the step buttons. In static mode
                ' they are hidden because neither a day nor a date applies.
                Select Case _VG_MENU_ModalitaConfigurazione
                    Case 1
                        ._lblGiornoData.Text = GetNomeGiorno(_configurazioneGIORNO)
                        ._btnINC.Visible = True
                        ._btnDEC.Visible = True
                        ._lblGiornoData.Visible = True
                    Case 2
                        ' The label reads day number, month name and year: day 5 of month 3
                        ' becomes "5 " followed by GetNomeMese(3), a space and the year.
                        ._lblGiornoData.Text = CStr(_configurazioneDATA.Day) & " " & GetNomeMese(CByte(_configurazioneDATA.Month)) & " " & CStr(_configurazioneDATA.Year)
                        ._btnINC.Visible = True
                        ._btnDEC.Visible = True
                        ._lblGiornoData.Visible = True
                    Case Else
                        ._btnINC.Visible = False
                        ._btnDEC.Visible = False
                        ._lblGiornoData.Visible = False
                End Select

                If inibisciAggiornamentoLista = False Then .AggiornaElencoPortate2()

                ._lblIDPortata.Text = ._PORTATA2.ID

                ' The add-article button is greyed while no course is selected;
                ' _btnAggiungiArticolo_Click also returns at once in that case.
                If ._PORTATA2.ID.Trim = "" Then
                    ._btnAggiungiArticolo.ForeColor = Color.FromArgb(64, 64, 64)
                    ._btnAggiungiArticolo.BackColor = Color.Silver
                Else
                    ._btnAggiungiArticolo.ForeColor = Color.Blue
                    ._btnAggiungiArticolo.BackColor = Color.LightSteelBlue
                End If

                .AggiornaElencoArticoli()

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Same loading as AggiornaElencoPortate, but for the configuration tab's list and its own ID
    ''' array, so each tab's indexes match its own ListBox.
    ''' </summary>
    Private Sub AggiornaElencoPortate2()
        Try
            ' Get DataTable
            Dim righe() As DataRow = Entita_PORTATA.GetDataTableEntita("", 1).Select("", "ORDINE ASC")

            ' Update ListBox
            _lsbPortate2.Items.Clear()
            _matriceIDPortate2 = Nothing
            If righe.Length > 0 Then ReDim _matriceIDPortate2(righe.Length - 1)
            Dim count As Integer = 0
            For Each drGruppoTouch As DataRow In righe
                Dim key As String = CStr(drGruppoTouch.Item("DENOMINAZIONE"))
                _lsbPortate2.Items.Add(key)
                _matriceIDPortate2(count) = CStr(drGruppoTouch("ID"))
                count = count + 1
            Next
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the registry list, a lost selection here does not reset _PORTATA2. Passing True, True
    ''' keeps both the stored mode and the course list as they are while the articles are reloaded.
    ''' </summary>
    Private Sub _lsbPortate2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lsbPortate2.SelectedIndexChanged
        Try
            Dim codEntita As String
            If _lsbPortate2.SelectedIndex > -1 Then
                _PORTATA2 = Nothing
                codEntita = _matriceIDPortate2(_lsbPortate2.SelectedIndex)
                _PORTATA2 = New Entita_PORTATA(codEntita)
                AGGIORNA_DATI_2(True, True)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the three radios. Switching raises it for both the button being unchecked and the
    ''' one being checked. Each call clears the selected course and recomputes the mode from
    ''' whichever radio is checked.
    ''' </summary>
    Private Sub _radioCHANGE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rdbStatico.CheckedChanged, _rdbGiornaliero.CheckedChanged, _rdbPerData.CheckedChanged
        Try
            _PORTATA2 = Nothing
            _PORTATA2 = New Entita_PORTATA("")

            AGGIORNA_DATI_2()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Steps back one day in the current mode. In mode 1 Sunday (0) wraps to 6; in mode 2 the date
    ''' moves back one calendar day. In static mode neither value changes, but the selection is
    ''' still cleared and the tab refreshed.
    ''' </summary>
    Private Sub _btnDEC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnDEC.Click
        Try
            Select Case _VG_MENU_ModalitaConfigurazione
                Case 1
                    If _configurazioneGIORNO = 0 Then
                        _configurazioneGIORNO = 6
                    Else
                        _configurazioneGIORNO = CByte(_configurazioneGIORNO - 1)
                    End If
                Case 2
                    _configurazioneDATA = _configurazioneDATA.AddDays(-1)
            End Select

            _PORTATA2 = Nothing
            _PORTATA2 = New Entita_PORTATA("")

            AGGIORNA_DATI_2()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Date chosen in the date picker opened by _lblGiornoData: it becomes the configured date and
    ''' the lists are reloaded, as after the day buttons.
    ''' </summary>
    Public Sub ImpostaDataDaRemoto(ByVal data As Date)
        Try
            ' Only the date part is kept, matching the time-free value held since start-up.
            _configurazioneDATA = data.Date
            _PORTATA2 = Nothing
            _PORTATA2 = New Entita_PORTATA("")
            AGGIORNA_DATI_2()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Steps forward one day in the current mode. In mode 1 Saturday (6) wraps to 0; in mode 2 one
    ''' calendar day is added.
    ''' </summary>
    Private Sub _btnINC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnINC.Click
        Try
            Select Case _VG_MENU_ModalitaConfigurazione
                Case 1
                    If _configurazioneGIORNO = 6 Then
                        _configurazioneGIORNO = 0
                    Else
                        _configurazioneGIORNO = CByte(_configurazioneGIORNO + 1)
                    End If
                Case 2
                    _configurazioneDATA = _configurazioneDATA.AddDays(1)
            End Select

            _PORTATA2 = Nothing
            _PORTATA2 = New Entita_PORTATA("")

            AGGIORNA_DATI_2()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' The date selector opens only in by-date mode; it receives the current configured date and
    ''' this form as its caller.
    ''' </summary>
    Private Sub _lblGiornoData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblGiornoData.Click
        Try
            If _VG_MENU_ModalitaConfigurazione = 2 Then
                Dim frmCommonDataSelector As New V025_CommonDataSelector(Me, Nothing, 0, 0, _configurazioneDATA)
                frmCommonDataSelector.ShowDialog(Me)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Adds an article to the selected course for the current mode, day and date. The course name
    ''' is looked up as a touch group. When a group ID above 0 is found, the graphic search is
    ''' opened with that group's parameters; otherwise it opens with none. If a graphic search is
    ''' already open, the method returns.
    ''' </summary>
    Private Sub _btnAggiungiArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAggiungiArticolo.Click
        Try
            If _PORTATA2.ID.Trim = "" Then Exit Sub
            _CODARTICOLOfromRicerca = "" ' Agiunge il valore nella variabile pubblica _CODARTICOLOfromRicerca
            Dim codGruppoTouch As Long = Get_IDGruppoTouchByDescrizione(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, AppParameters.Postazione, _PORTATA2.DENOMINAZIONE)
            If codGruppoTouch > 0 Then
                ' Dim parIN(2) gives three elements, indexes 0 to 2, one for each parameter filled
                ' below.
                Dim parIN(2) As System.Data.SqlClient.SqlParameter
                parIN(0) = GetPar__IN("@KCLI", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                parIN(1) = GetPar__IN("@CODPOSTAZIONE", AppParameters.Postazione, SqlDbType.NChar, 10)
                parIN(2) = GetPar__IN("@ID", codGruppoTouch, SqlDbType.NVarChar, 100)

                If IsNothing(_frmRicercaGrafica) = True Then
                    _ricercaGraficaMODE = 0
                    _frmRicercaGrafica = New X011_RicercaGeneralizzataGrafica(Me, Nothing, 0, 0, 500, 1, parIN)
                    _frmRicercaGrafica.ShowDialog(Me)
                Else
                    Exit Sub
                End If
            Else
                If IsNothing(_frmRicercaGrafica) = True Then
                    _ricercaGraficaMODE = 0
                    _frmRicercaGrafica = New X011_RicercaGeneralizzataGrafica(Me, Nothing, 0, 0, 100, 1, Nothing)
                    _frmRicercaGrafica.ShowDialog(Me)
                Else
                    Exit Sub
                End If
            End If
            ' Disposed once ShowDialog has returned: Mono's modal loop waits forever for a window disposed
            ' inside it (as a tapped tile's hidden window would be from its close handler).
            _frmRicercaGrafica.Dispose()
            _frmRicercaGrafica = Nothing
            ' An empty code means the search closed without valoreConfermato supplying a
            ' CODARTICOLO.
            If _CODARTICOLOfromRicerca.Trim = "" Then Exit Sub

            ' Duplicate check against the codes already configured for this course and filter. For
            ' example, picking a code already at any index just reloads the list and inserts
            ' nothing.
            If IsNothing(_matriceElencoArticoli) = False Then
                For i As Integer = 0 To UBound(_matriceElencoArticoli)
                    If _matriceElencoArticoli(i).denominazione = _CODARTICOLOfromRicerca Then
                        AggiornaElencoArticoli()
                        Exit Sub
                    End If
                Next
            End If

            ' The new configuration row stores the mode, weekday, date, course ID and article code
            ' all together, whatever the current mode is.
            Dim genericArticolo As New Entita_PORTATA_CONFIGURAZIONE("")
            With genericArticolo
                .MODE = _VG_MENU_ModalitaConfigurazione
                .NELGIORNO = _configurazioneGIORNO
                .INDATA = _configurazioneDATA
                .IDPORTATA = _PORTATA2.ID
                .CODARTICOLO = _CODARTICOLOfromRicerca

                .InserisciEntitaNelDB(Nothing, Nothing)
            End With
            genericArticolo = Nothing

            AggiornaElencoArticoli()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the configuration row whose ID sits at the selected index of the parallel array,
    ''' then reloads the list.
    ''' </summary>
    Private Sub _btnEliminaArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnEliminaArticolo.Click
        Try
            If _lsbArticoli.SelectedIndex < 0 Then Exit Sub

            Dim articolo As New Entita_PORTATA_CONFIGURAZIONE(_matriceElencoArticoli(_lsbArticoli.SelectedIndex).codice)
            With articolo
                .EliminaEntitaNelDB(Nothing, Nothing)
            End With
            articolo = Nothing

            AggiornaElencoArticoli()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the article list for _PORTATA2 under the current mode, weekday and date. The
    ''' ListBox shows DENART, and the array keeps each row's ID and CODARTICOLO at the same index.
    ''' Because the rebuild drops the selection, the delete button is greyed and the code label
    ''' cleared.
    ''' </summary>
    Private Sub AggiornaElencoArticoli()
        Try
            ' Get DataTable
            Dim righe() As DataRow = Entita_PORTATA_CONFIGURAZIONE.GetDataTableEntita("", 1, _VG_MENU_ModalitaConfigurazione, _configurazioneGIORNO, _configurazioneDATA, _PORTATA2.ID).Select

            ' Update ListBox
            _lsbArticoli.Items.Clear()
            _matriceElencoArticoli = Nothing
            If righe.Length > 0 Then ReDim _matriceElencoArticoli(righe.Length - 1)
            Dim count As Integer = 0
            For Each drGruppoTouch As DataRow In righe
                Dim key As String = CStr(drGruppoTouch.Item("DENART"))
                _lsbArticoli.Items.Add(key)
                _matriceElencoArticoli(count).codice = CStr(drGruppoTouch("ID"))
                _matriceElencoArticoli(count).denominazione = CStr(drGruppoTouch("CODARTICOLO"))
                count = count + 1
            Next

            _btnEliminaArticolo.ForeColor = Color.FromArgb(64, 64, 64)
            _btnEliminaArticolo.BackColor = Color.Silver
            _lblCODArticolo.Text = ""
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Only a real selection enables deletion and shows the article code. Losing the selection
    ''' leaves both as they were until the next reload.
    ''' </summary>
    Private Sub _lsbArticoli_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lsbArticoli.SelectedIndexChanged
        Try
            With Me
                If ._lsbArticoli.SelectedIndex > -1 Then
                    ._btnEliminaArticolo.ForeColor = Color.Blue
                    ._btnEliminaArticolo.BackColor = Color.LightSteelBlue
                    ._lblCODArticolo.Text = _matriceElencoArticoli(._lsbArticoli.SelectedIndex).denominazione
                End If
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "MENÙ: composizione"

    ''' <summary>
    ''' Rebuilds the menu preview as RTF and the course list. The title is the menu name, followed
    ''' by a validity line in modes 1 and 2, then each course not flagged LOGICALDELETED with its
    ''' articles. Passing True leaves the name and price boxes alone, so text typed there survives
    ''' edits to the courses.
    ''' </summary>
    Private Sub AGGIORNA_DATI_3(Optional ByVal soloLista As Boolean = False)
        Try
            With Me
                ._lsbPortateQuantita.Items.Clear()
                ._lblIDPortataSelezionata.Text = ""
                ._btnEliminaPortataMenu.ForeColor = Color.FromArgb(64, 64, 64)
                ._btnEliminaPortataMenu.BackColor = Color.Silver

                ' Header with two fonts and a colour table whose entry 1 is blue, used by \cf1 on
                ' the validity line. \fs36 sets an 18-point title, since RTF sizes are in
                ' half-points.
                Dim rtfMenu As String = "{\rtf1\ansi\ansicpg1252\deff0\deflang1040{\fonttbl{\f0\fnil\fcharset0 Arial;}{\f1\fnil\fcharset0 Calibri;}}" & _
                "{\colortbl ;\red0\green0\blue255;}" & _
                "{\*\generator Msftedit 5.41.21.2510;}\viewkind4\uc1\pard\sa200\sl276\slmult1" & _
                "\qc\cf0\lang16\b\i\f0\fs36 " & EscapeRtf(._MENU.DENOMINAZIONE)
                Select Case _VG_MENU_ModalitaConfigurazione
                    Case 1
                        ' The preview uses today's weekday and date, not the day or date chosen on
                        ' the configuration tab.
                        rtfMenu = rtfMenu & "\line\pard\sa200\sl276\slmult1\b\fs20\qc\cf1 Valido il " & GetNomeGiorno(CByte(Now.DayOfWeek))
                    Case 2
                        rtfMenu = rtfMenu & "\line\pard\sa200\sl276\slmult1\b\fs20\qc\cf1 Valido il " & Now.Date
                End Select
                ' Course lines are added to the ListBox in array order, skipping flagged entries;
                ' the logical-index loops further down depend on that order. For example, [A qty
                ' 1, B flagged, C qty 2] lists "1 A" and "2 C", and the preview shows "A" and "C
                ' x2".
                If IsNothing(._MENU.MATRICE_MENU_COMPONENTI) = False Then
                    For i As Integer = 0 To UBound(._MENU.MATRICE_MENU_COMPONENTI)
                        If ._MENU.MATRICE_MENU_COMPONENTI(i).LOGICALDELETED = False Then
                            With ._MENU.MATRICE_MENU_COMPONENTI(i)
                                Dim portata As String = Entita_PORTATA.GetDENOMINAZIONE(.IDPORTATA)
                                Dim denominazione As String = CStr(.QTA) & " " & portata
                                _lsbPortateQuantita.Items.Add(denominazione)
                                rtfMenu = rtfMenu & "\line\pard\sa200\sl276\slmult1\b\i0\fs24\qc\cf0 " & EscapeRtf(portata)
                                If .QTA > 1 Then rtfMenu = rtfMenu & " x" & .QTA
                                ' The articles for each course are queried with today's weekday
                                ' and date under the current mode.
                                Dim rows() As DataRow = Entita_PORTATA_CONFIGURAZIONE.GetDataTableEntita("", 1, _VG_MENU_ModalitaConfigurazione, CByte(Now.DayOfWeek), Now.Date, .IDPORTATA).Select
                                For Each row As DataRow In rows
                                    rtfMenu = rtfMenu & ("\line\pard\sa200\sl276\slmult1\b0\fs20\qc " & EscapeRtf(row("DENART")))
                                Next

                            End With
                        End If
                    Next
                End If
                ' Resets the style and closes the document group opened in the header, which the
                ' RTF parser needs.
                rtfMenu = rtfMenu & "\cf0\b0\f1\fs22\par}"
                ._rtbAnteprima.Rtf = rtfMenu

                ' ID, name and price are rewritten only on a full refresh.
                If soloLista = False Then
                    ._lblIDMenu.Text = ._MENU.ID
                    ._txtMenu.Text = ._MENU.DENOMINAZIONE
                    ._lblPrezzo.Text = Format(._MENU.PREZZOVENDITA, "0.00")

                    ' A blank menu ID means a new menu: the button reads INSERISCI and delete is
                    ' hidden.
                    If ._MENU.ID.Trim = "" Then
                        ._btnInserisciMenu.Text = "INSERISCI"
                        ._btnEliminaMenu.Visible = False
                    Else
                        ._btnInserisciMenu.Text = "AGGIORNA"
                        ._btnEliminaMenu.Visible = True
                    End If
                End If

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns an empty string for Nothing or DBNull. Otherwise backslashes are doubled first and
    ''' braces escaped afterwards, so the backslashes added for the braces are not doubled again.
    ''' For example, a{b}\c becomes a\{b\}\\c.
    ''' </summary>
    Private Function EscapeRtf(ByVal testo As Object) As String
        If IsNothing(testo) OrElse IsDBNull(testo) Then Return ""
        Return CStr(testo).Replace("\", "\\").Replace("{", "\{").Replace("}", "\}")
    End Function

    ''' <summary>
    ''' Decimal.Parse reads the price label. If the label does not parse, the error is reported here
    ''' and CONTROLLO_DATI_3, which runs next, still checks the label with IsNumeric.
    ''' </summary>
    Private Sub INNESTO_DATI_3()
        Try
            With Me
                ._MENU.DENOMINAZIONE = ._txtMenu.Text
                ._MENU.PREZZOVENDITA = Decimal.Parse(._lblPrezzo.Text)
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' As in CONTROLLO_DATI_1, the result starts True, so only a blank name or a non-numeric price
    ''' returns False.
    ''' </summary>
    Private Function CONTROLLO_DATI_3() As Boolean
        CONTROLLO_DATI_3 = True
        Try
            If _txtMenu.Text.Trim = "" Then
                MSG_INFO("Inserire una DENOMINAZIONE valida per il menù", True)
                _txtMenu.Focus()
                Return False
            End If
            If IsNumeric(_lblPrezzo.Text) = False Then
                MSG_INFO("Inserire un PREZZO valido per il menù", True)
                _txtMenu.Focus()
                Return False
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Function

    ''' <summary>
    ''' Copy, validate, then insert when the menu has no ID or update otherwise. The menu is then
    ''' replaced with a blank one and the full refresh clears the editor.
    ''' </summary>
    Private Sub _btnInserisciMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnInserisciMenu.Click
        Try
            INNESTO_DATI_3()
            If CONTROLLO_DATI_3() = False Then Exit Sub

            If _MENU.ID.Trim = "" Then
                _MENU.InserisciEntitaNelDB(Nothing, Nothing)
            Else
                _MENU.AggiornaEntitaNelDB(Nothing, Nothing)
            End If

            _MENU = Nothing
            _MENU = New Entita_MENU("")

            AGGIORNA_DATI_3()

            _txtMenu.Focus()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation the menu is deleted and the editor reset; declining leaves it untouched.
    ''' </summary>
    Private Sub _btnEliminaMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnEliminaMenu.Click
        Try
            If MSG_QUESTION("Eliminare il MENÙ?", True) = False Then Exit Sub
            _MENU.EliminaEntitaNelDB(Nothing, Nothing)

            _MENU = Nothing
            _MENU = New Entita_MENU("")

            AGGIORNA_DATI_3()

            _txtMenu.Focus()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the editor to a blank menu without any database call, dropping unsaved changes to its
    ''' courses.
    ''' </summary>
    Private Sub _btnRipulisciMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnRipulisciMenu.Click
        Try
            _MENU = Nothing
            _MENU = New Entita_MENU("")

            AGGIORNA_DATI_3()

            _txtMenu.Focus()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "TastierinoNumerico"

    ''' <summary>
    ''' Stores the confirmed value; _lblPrezzo_Click reads it after the keypad dialog returns.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            _bufferTastierino = valore
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Marks the keypad as cancelled so _lblPrezzo_Click leaves the price unchanged.
    ''' </summary>
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            _bufferAnnulloTastierino = True
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "MENÙ: anteprima"

    ''' <summary>
    ''' Edits the price through the keypad. The buffers are reset first so a value from an earlier
    ''' run is not reused. The dialog starts from the current label value. After it closes:
    ''' cancellation keeps the price, 0 shows a message and keeps the price, and any other value is
    ''' written with two decimals, so 12.5 becomes 12.50.
    ''' </summary>
    Private Sub _lblPrezzo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblPrezzo.Click
        Try
            _bufferTastierino = 0
            _bufferAnnulloTastierino = False
            _tastNum = New TastierinoNumericoNEW(Me, "Prezzo del Menù", Decimal.Parse(_lblPrezzo.Text), False, True, False, 2, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If Not _bufferAnnulloTastierino Then
                If _bufferTastierino <> 0 Then
                    _lblPrezzo.Text = Format(_bufferTastierino, "0.00")
                Else
                    MSG_INFO("Il menù non può avere costo 0", True)
                End If
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the visible row to its array slot by counting only entries not flagged LOGICALDELETED.
    ''' For [A, B flagged, C] and row 1: slot 0 gives count 0, slot 1 keeps 0, slot 2 gives 1 and
    ''' matches, so C's ID is shown.
    ''' </summary>
    Private Sub _lsbPortateQuantita_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lsbPortateQuantita.SelectedIndexChanged
        Try
            'PER DETERMINARE LA RIGA INDICATA RISPETTO A QUELLE NON LOGICALLY DELETED
            With Me

                If ._lsbPortateQuantita.SelectedIndex < 0 Then Exit Sub

                ._btnEliminaPortataMenu.ForeColor = Color.Blue
                ._btnEliminaPortataMenu.BackColor = Color.LightSteelBlue
                ._lblIDPortataSelezionata.Text = ""

                'PER DETERMINARE LA PORTATA SELEZIONATA E L'ID RISPETTO A QUELLE NON LOGICALLY DELETED
                Dim logicalIndexKey As Integer = ._lsbPortateQuantita.SelectedIndex
                Dim logicalCounter As Integer = -1
                For realCounter As Integer = 0 To UBound(._MENU.MATRICE_MENU_COMPONENTI)
                    If ._MENU.MATRICE_MENU_COMPONENTI(realCounter).LOGICALDELETED = False Then logicalCounter = logicalCounter + 1
                    If logicalIndexKey = logicalCounter Then
                        ._lblIDPortataSelezionata.Text = ._MENU.MATRICE_MENU_COMPONENTI(realCounter).ID
                        Exit For
                    End If
                Next
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a course picked in the search (mode 2) to the menu. A course already present and not
    ''' flagged has its quantity stepped instead. A new one is inserted so the array stays sorted by
    ''' the courses' ORDINE, and the list and preview are then refreshed.
    ''' </summary>
    Private Sub _btnAggiungiPortataMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAggiungiPortataMenu.Click
        Try
            _CODPORTATAfromRicerca = "" ' Agiunge il valore nella variabile pubblica 

            ' CREO OGGETTO PER IMMISSIONE DELLA RICERCA NEL CAMPO RISPETTIVO SOPRA LA MATRICE
            If IsNothing(_frmRicerca) = True Then
                _ricercaMODE = 2
                _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 1, 1, Nothing)
                _frmRicerca.ShowDialog(Me)
                ' Disposed once ShowDialog has returned, as the article search below (a clicked row hides it first).
                _frmRicerca.Dispose()
                _frmRicerca = Nothing
            Else
                Exit Sub
            End If
            If _CODPORTATAfromRicerca.Trim = "" Then Exit Sub

            Dim portataEsistente As Boolean = False
            Dim portataEsistenteIndex As Integer = -1
            ' CONTROLLO ESISTENZA PORTATA
            If IsNothing(_MENU.MATRICE_MENU_COMPONENTI) = False Then
                ' The loop does not stop at the first match, so if the course occurs more than
                ' once unflagged, the last index found is the one whose quantity changes.
                For i As Integer = 0 To UBound(_MENU.MATRICE_MENU_COMPONENTI)
                    With _MENU.MATRICE_MENU_COMPONENTI(i)
                        If .LOGICALDELETED = False AndAlso .IDPORTATA.ToUpper.Trim = _CODPORTATAfromRicerca.ToUpper.Trim Then
                            portataEsistenteIndex = i
                            portataEsistente = True
                        End If
                    End With
                Next
            End If

            If portataEsistente = False Then
                ' SHIFT INDICI
                Dim count As Integer = 0
                ' count becomes the new last index, so ReDim Preserve adds exactly one slot. With
                ' Nothing it creates a single slot at 0.
                If IsNothing(_MENU.MATRICE_MENU_COMPONENTI) = False Then count = UBound(_MENU.MATRICE_MENU_COMPONENTI) + 1
                ReDim Preserve _MENU.MATRICE_MENU_COMPONENTI(0 To count)

                ' DETERMINA PUNTO DI INSERIMENTO
                Dim indexToSet As Integer = 0
                Dim ordinePortataAggiunta As Integer = Entita_PORTATA.GetORDINE(_CODPORTATAfromRicerca)
                If IsNothing(_MENU.MATRICE_MENU_COMPONENTI) = False Then
                    ' Walks back from the old last slot, moving each entry up one place until an
                    ' unflagged entry with lower ORDINE is found; the new course goes just after
                    ' it. Flagged entries are always moved past. For example, with [A=1, C=3] and
                    ' B=2: C moves to slot 2, A stops the walk, and B lands in slot 1.
                    For i As Integer = UBound(_MENU.MATRICE_MENU_COMPONENTI) - 1 To 0 Step -1
                        With _MENU.MATRICE_MENU_COMPONENTI(i)
                            If .LOGICALDELETED = False Then
                                Dim ordinePortataAncora As Integer = Entita_PORTATA.GetORDINE(.IDPORTATA)
                                ' When no entry has a lower ORDINE, everything has moved up and
                                ' indexToSet stays 0. When the array had no entries, the loop runs
                                ' from -1 to 0 and does nothing.
                                If ordinePortataAggiunta > ordinePortataAncora Then
                                    indexToSet = i + 1
                                    Exit For
                                Else
                                    ' SHIFT OGGETTI PER INSERIMENTO
                                    _MENU.MATRICE_MENU_COMPONENTI(i + 1) = _MENU.MATRICE_MENU_COMPONENTI(i)
                                End If
                            Else
                                ' SHIFT OGGETTI PER INSERIMENTO
                                _MENU.MATRICE_MENU_COMPONENTI(i + 1) = _MENU.MATRICE_MENU_COMPONENTI(i)
                            End If
                        End With
                    Next
                End If

                ' STEP INSERIMENTO
                _MENU.MATRICE_MENU_COMPONENTI(indexToSet) = New Entita_MENU_COMPONENTE("")
                With _MENU.MATRICE_MENU_COMPONENTI(indexToSet)
                    ' IDMENU is whatever the menu's ID is now, which is blank for a menu that has
                    ' not been saved.
                    .IDMENU = _MENU.ID
                    .QTA = 1
                    .IDPORTATA = _CODPORTATAfromRicerca.ToUpper.Trim
                End With
            Else
                ' GESTIONE MODIFICA QUANTITA'
                With _MENU.MATRICE_MENU_COMPONENTI(portataEsistenteIndex)
                    ' Quantity cycles from 1 to 5 and back: 3 becomes 4, and 5 returns to 1.
                    If .QTA = 5 Then
                        .QTA = 1
                    Else
                        .QTA += 1
                    End If
                End With
            End If

            ' True keeps the typed name and price while the course list and preview are rebuilt.
            AGGIORNA_DATI_3(True)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the selected row by flagging the matching entry LOGICALDELETED through the same
    ''' visible-to-array mapping. The entry stays in the array, and the list and preview skip it.
    ''' </summary>
    Private Sub _btnEliminaPortataMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnEliminaPortataMenu.Click
        Try
            'PER DETERMINARE LA RIGA INDICATA RISPETTO A QUELLE NON LOGICALLY DELETED
            With Me

                If ._lsbPortateQuantita.SelectedIndex < 0 Then Exit Sub

                'PER DETERMINARE LA PORTATA SELEZIONATA E L'ID RISPETTO A QUELLE NON LOGICALLY DELETED
                Dim logicalIndexKey As Integer = ._lsbPortateQuantita.SelectedIndex
                Dim logicalCounter As Integer = -1
                For realCounter As Integer = 0 To UBound(._MENU.MATRICE_MENU_COMPONENTI)
                    If ._MENU.MATRICE_MENU_COMPONENTI(realCounter).LOGICALDELETED = False Then logicalCounter = logicalCounter + 1
                    If logicalIndexKey = logicalCounter Then
                        ._MENU.MATRICE_MENU_COMPONENTI(realCounter).LOGICALDELETED = True
                        Exit For
                    End If
                Next
            End With

            AGGIORNA_DATI_3(True)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#Region "RICERCA: menu da modificare"

    ''' <summary>
    ''' One search form is shared by the menu search and the course search; _ricercaMODE tells the
    ''' confirm handler what the returned row means.
    ''' </summary>
    Friend WithEvents _frmRicerca As X010_RicercaGeneralizzata
    Private _ricercaMODE As Integer = 0
    ''' <summary>
    ''' Opens the menu search (mode 1) when no search form exists, and closes the open one
    ''' otherwise.
    ''' </summary>
    Private Sub _btnRicercaMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnRicercaMenu.Click
        Try
            ' CREO OGGETTO PER IMMISSIONE DELLA RICERCA NEL CAMPO RISPETTIVO SOPRA LA MATRICE
            If IsNothing(_frmRicerca) = True Then
                _ricercaMODE = 1
                _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 2, 1, Nothing)
                _frmRicerca.ShowDialog(Me)
                _frmRicerca.Dispose()
                _frmRicerca = Nothing
            Else
                _frmRicerca.Close()
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Interprets the confirmed row by mode: 0 takes CODARTICOLO, 1 loads the menu with that ID and
    ''' refreshes the whole composition tab, and 2 takes the course ID. DBNull fields become empty
    ''' strings.
    ''' </summary>
    Private Sub _frmRicerca_valoreConfermato(ByVal valore As System.Data.DataRow) Handles _frmRicerca.valoreConfermato
        Try
            Select Case _ricercaMODE
                Case 0
                    _CODARTICOLOfromRicerca = CStr(IIf(IsDBNull(valore("CODARTICOLO")), "", valore("CODARTICOLO")))
                Case 1
                    _MENU = Nothing
                    Dim valoreMENUID As String = CStr(IIf(IsDBNull(valore("ID")), "", valore("ID")))
                    _MENU = New Entita_MENU(valoreMENUID)

                    AGGIORNA_DATI_3()
                Case 2
                    _CODPORTATAfromRicerca = CStr(IIf(IsDBNull(valore("ID")), "", valore("ID")))
            End Select
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "RICERCA: ARTICOLI"

    Friend WithEvents _frmRicercaGrafica As X011_RicercaGeneralizzataGrafica
    Private _ricercaGraficaMODE As Integer = 0
    ''' <summary>
    ''' Only mode 0 is handled, which is the only value _btnAggiungiArticolo_Click sets before
    ''' opening the graphic search.
    ''' </summary>
    Private Sub _frmRicercaGrafica_valoreConfermato(ByVal valore As System.Data.DataRow) Handles _frmRicercaGrafica.valoreConfermato
        Try
            Select Case _ricercaGraficaMODE
                Case 0
                    _CODARTICOLOfromRicerca = CStr(IIf(IsDBNull(valore("CODARTICOLO")), "", valore("CODARTICOLO"))) ' Agiunge il valore nella variabile pubblica _CODARTICOLOfromRicerca
            End Select
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Asks the stored procedure for the touch group ID matching a description and returns it from
    ''' the output parameter. It returns -1 if anything throws, and the connection is destroyed in
    ''' Finally on either path.
    ''' </summary>
    Private Function Get_IDGruppoTouchByDescrizione(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal codicePostazione As String, ByVal descrizione As String) As Long
        Get_IDGruppoTouchByDescrizione = -1
        Dim conn As New System.Data.SqlClient.SqlConnection
        Try
            conn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            conn.Open()

            ' Five parameters, indexes 0 to 4: four inputs and the BigInt output @ID at index 4,
            ' read back after the call.
            Dim parIN(4) As System.Data.SqlClient.SqlParameter
            parIN(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            parIN(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            parIN(2) = GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            parIN(3) = GetPar__IN("@DESCRIZIONE", descrizione, SqlDbType.NVarChar, 100)
            parIN(4) = GetPar_OUT("@ID", -1, SqlDbType.BigInt, 0)

            EseguiSPInTransazione(conn, Nothing, "SP_TOUCH_G_GET_ID_BY_DESCRIZIONE", parIN, 0)

            Get_IDGruppoTouchByDescrizione = CLng(parIN(4).Value)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(conn)
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Shared by the three tab buttons and matched on the control's Name string, so renaming a
    ''' button in the designer stops it from matching. The chosen button is coloured, the others
    ''' greyed, and only its panel shown. All three tabs are then refreshed, and AGGIORNA_DATI_2
    ''' rewrites the stored mode from the radios.
    ''' </summary>
    Private Sub _btnTAB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAnagraficaPortate.Click, _btnComposizioneMenu.Click, _btnConfigurazionePortate.Click
        Try
            Dim selBTN As String = CType(sender, Control).Name
            If selBTN = "_btnAnagraficaPortate" Then
                _btnAnagraficaPortate.ForeColor = Color.FromArgb(128, 64, 0)
                _btnAnagraficaPortate.BackColor = Color.FromArgb(255, 192, 128)
                _btnComposizioneMenu.ForeColor = Color.FromArgb(64, 64, 64)
                _btnComposizioneMenu.BackColor = Color.Silver
                _btnConfigurazionePortate.ForeColor = Color.FromArgb(64, 64, 64)
                _btnConfigurazionePortate.BackColor = Color.Silver
                _panAnagraficaPortate.Visible = True
                _panComposizioneMenu.Visible = False
                _panConfigurazionePortate.Visible = False
            ElseIf selBTN = "_btnComposizioneMenu" Then
                _btnAnagraficaPortate.ForeColor = Color.FromArgb(64, 64, 64)
                _btnAnagraficaPortate.BackColor = Color.Silver
                _btnComposizioneMenu.ForeColor = Color.FromArgb(0, 64, 0)
                _btnComposizioneMenu.BackColor = Color.FromArgb(192, 255, 192)
                _btnConfigurazionePortate.ForeColor = Color.FromArgb(64, 64, 64)
                _btnConfigurazionePortate.BackColor = Color.Silver
                _panAnagraficaPortate.Visible = False
                _panComposizioneMenu.Visible = True
                _panConfigurazionePortate.Visible = False
            ElseIf selBTN = "_btnConfigurazionePortate" Then
                _btnAnagraficaPortate.ForeColor = Color.FromArgb(64, 64, 64)
                _btnAnagraficaPortate.BackColor = Color.Silver
                _btnComposizioneMenu.ForeColor = Color.FromArgb(64, 64, 64)
                _btnComposizioneMenu.BackColor = Color.Silver
                _btnConfigurazionePortate.ForeColor = Color.FromArgb(64, 64, 0)
                _btnConfigurazionePortate.BackColor = Color.FromArgb(255, 255, 192)
                _panAnagraficaPortate.Visible = False
                _panComposizioneMenu.Visible = False
                _panConfigurazionePortate.Visible = True
            End If
            ' All three tabs are refreshed, not just the one shown, so the hidden panels are
            ' current when reopened.
            AGGIORNA_DATI_1()
            AGGIORNA_DATI_2()
            AGGIORNA_DATI_3()
            System.Windows.Forms.SendKeys.Send("{END}")
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "STAMPA"

    ''' <summary>
    ''' RichTextBox that renders its RTF onto a printer device context by sending the Win32
    ''' EM_FORMATRANGE message through SendMessage.
    ''' </summary>
    Public Class RichTextBoxEx
        Inherits RichTextBox

        Private Const WM_USER As Integer = &H400
        ''' <summary>
        ''' WM_USER is 0x400, so this is 0x400 + 57 = 0x439.
        ''' </summary>
        Private Const EM_FORMATRANGE As Integer = WM_USER + 57

        ''' <summary>
        ''' Sequential layout makes these structures match the Win32 CHARRANGE, RECT and FORMATRANGE
        ''' layouts field by field, so their field order must not change.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential)> Private Structure STRUCT_CHARRANGE
            Public cpMin As Integer
            Public cpMax As Integer
        End Structure

        <StructLayout(LayoutKind.Sequential)> Private Structure STRUCT_RECT
            Public left As Integer
            Public top As Integer
            Public right As Integer
            Public bottom As Integer
        End Structure
        <StructLayout(LayoutKind.Sequential)> Private Structure STRUCT_FORMATRANGE
            Public hdc As IntPtr
            Public hdcTarget As IntPtr
            Public rc As STRUCT_RECT
            Public rcPage As STRUCT_RECT
            Public chrg As STRUCT_CHARRANGE
        End Structure

        <DllImport("user32.dll")> Private Shared Function _
           SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, _
           ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
        End Function


        ''' <summary>
        ''' Fills a FORMATRANGE with the character range, the margin area and the whole page in
        ''' twips, plus the printer HDC taken from the Graphics. It copies this to unmanaged memory
        ''' and sends EM_FORMATRANGE. A wParam of 1 renders and 0 only measures. The message's
        ''' result is returned, which per Win32 is the index just after the last character that fit.
        ''' </summary>
        Public Function FormatRange(ByVal measureOnly As Boolean, _
           ByVal e As PrintPageEventArgs, ByVal charFrom As Integer, _
           ByVal charTo As Integer) As Integer
            ' Specify which characters to print 
            Dim cr As STRUCT_CHARRANGE
            cr.cpMin = charFrom
            cr.cpMax = charTo

            ' Specify the area inside page margins 
            Dim rc As STRUCT_RECT
            rc.top = HundredthInchToTwips(e.MarginBounds.Top)
            rc.bottom = HundredthInchToTwips(e.MarginBounds.Bottom)
            rc.left = HundredthInchToTwips(e.MarginBounds.Left)
            rc.right = HundredthInchToTwips(e.MarginBounds.Right)
            ' Specify the area for the whole page 
            Dim rcPage As STRUCT_RECT
            rcPage.top = HundredthInchToTwips(e.PageBounds.Top)
            rcPage.bottom = HundredthInchToTwips(e.PageBounds.Bottom)
            rcPage.left = HundredthInchToTwips(e.PageBounds.Left)
            rcPage.right = _
               HundredthInchToTwips(e.PageBounds.Right)

            ' Get device context of output device 
            Dim hdc As IntPtr
            ' While this HDC is held, the Graphics object must not be drawn on; it is released
            ' only after SendMessage returns.
            hdc = e.Graphics.GetHdc()


            'Fill in the FORMATRANGE structure 
            Dim fr As STRUCT_FORMATRANGE
            fr.chrg = cr
            fr.hdc = hdc
            fr.hdcTarget = hdc
            fr.rc = rc
            fr.rcPage = rcPage


            'Non-zero wParam means render, zero means measure 
            Dim wpar As Integer
            If measureOnly Then
                wpar = 0
            Else
                wpar = 1
            End If

            ' Allocate memory for the FORMATRANGE struct and 
            ' copy the contents of our struct to this memory 
            Dim lpar As IntPtr
            ' The structure is copied into memory allocated for its exact size. False is passed
            ' because the block is fresh and holds no old structure to free.
            lpar = Marshal.AllocCoTaskMem(Marshal.SizeOf(fr))
            Marshal.StructureToPtr(fr, lpar, False)
            Dim res As Integer
            ' Send the rendered data for printig  
            res = SendMessage(Handle, EM_FORMATRANGE, wpar, lpar)

            ' The block can be freed right away because SendMessage only returns once the control
            ' has processed the message.
            Marshal.FreeCoTaskMem(lpar)

            ' Release the device context 
            e.Graphics.ReleaseHdc(hdc)

            Return res
        End Function
        ' Convert between 1/100 inch (unit used by the .NET framework) 
        ' and twips (1/1440 inch, used by Win32 API calls) 
        Private Function HundredthInchToTwips(ByVal n As Integer) _
           As Integer
            ' 1440 twips per inch divided by 100 gives 14.4. For example, a 100 (one inch) margin
            ' becomes 1440 twips.
            Return System.Convert.ToInt32(n * 14.4)
        End Function

        ''' <summary>
        ''' Sending EM_FORMATRANGE with a zero lParam lets the control release the formatting data
        ''' cached by earlier FormatRange calls.
        ''' </summary>
        Public Sub FormatRangeDone()
            Dim lpPtr As New IntPtr(0)
            SendMessage(Me.Handle, EM_FORMATRANGE, 0, lpPtr)
        End Sub
    End Class

    ''' <summary>
    ''' Lives only while the print runs; printDoc_EndPrint calls FormatRangeDone on it.
    ''' </summary>
    Private _rtbEX As RichTextBoxEx
    ''' <summary>
    ''' Reset to 0 by printDoc_BeginPrint at the start of each print job.
    ''' </summary>
    Private m_nFirstCharOnPage As Integer
    ''' <summary>
    ''' Builds a larger version of the preview RTF (title at \fs96, 48 points) into a new
    ''' RichTextBoxEx, then prints. printDoc.Print runs synchronously, so the box is only disposed
    ''' after EndPrint has used it. The printed page itself is drawn by printDoc_PrintPage straight
    ''' from _MENU.
    ''' </summary>
    Private Sub _btnMenuStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnMenuStampa.Click
        Try
            Dim rtfMenu As String = "{\rtf1\ansi\ansicpg1252\deff0\deflang1040{\fonttbl{\f0\fnil\fcharset0 Arial;}{\f1\fnil\fcharset0 Calibri;}}" & _
            "{\colortbl ;\red0\green0\blue255;}" & _
            "{\*\generator Msftedit 5.41.21.2510;}\viewkind4\uc1\pard\sa200\sl276\slmult1" & _
            "\qc\cf0\lang16\b\i\f0\fs96 " & EscapeRtf(_MENU.DENOMINAZIONE)
            Select Case _VG_MENU_ModalitaConfigurazione
                Case 1
                    rtfMenu = rtfMenu & "\line\pard\sa200\sl276\slmult1\b\fs40\qc\cf1 Valido il " & GetNomeGiorno(CByte(Now.DayOfWeek))
                Case 2
                    rtfMenu = rtfMenu & "\line\pard\sa200\sl276\slmult1\b\fs40\qc\cf1 Valido il " & Now.Date
            End Select
            If IsNothing(_MENU.MATRICE_MENU_COMPONENTI) = False Then
                For i As Integer = 0 To UBound(_MENU.MATRICE_MENU_COMPONENTI)
                    If _MENU.MATRICE_MENU_COMPONENTI(i).LOGICALDELETED = False Then
                        With _MENU.MATRICE_MENU_COMPONENTI(i)
                            Dim portata As String = Entita_PORTATA.GetDENOMINAZIONE(.IDPORTATA)
                            Dim denominazione As String = CStr(.QTA) & " " & portata
                            rtfMenu = rtfMenu & "\line\pard\sa200\sl276\slmult1\b\i0\fs48\qc\cf0 " & EscapeRtf(portata)
                            If .QTA > 1 Then rtfMenu = rtfMenu & " x" & .QTA
                            ' As in the preview, articles are listed for today's weekday and date
                            ' under the current mode.
                            Dim rows() As DataRow = Entita_PORTATA_CONFIGURAZIONE.GetDataTableEntita("", 1, _VG_MENU_ModalitaConfigurazione, CByte(Now.DayOfWeek), Now.Date, .IDPORTATA).Select
                            For Each row As DataRow In rows
                                rtfMenu = rtfMenu & ("\line\pard\sa200\sl276\slmult1\b0\fs40\qc " & EscapeRtf(row("DENART")))
                            Next

                        End With
                    End If
                Next
            End If
            rtfMenu = rtfMenu & "\cf0\b0\f1\fs44\par}"

            ' Must exist before PrintRichTextContents, because the EndPrint handler calls
            ' FormatRangeDone on it.
            _rtbEX = New RichTextBoxEx()
            _rtbEX.Rtf = rtfMenu

            Me.PrintRichTextContents()
            _rtbEX.Dispose()
            _rtbEX = Nothing
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Wires the three print events to a new PrintDocument and prints only when the print dialog
    ''' returns OK. Exceptions are thrown on to _btnMenuStampa_Click, which reports them.
    ''' </summary>
    Private Sub PrintRichTextContents()
        Try
            Dim printDoc As New PrintDocument()
            AddHandler printDoc.BeginPrint, AddressOf printDoc_BeginPrint
            AddHandler printDoc.PrintPage, AddressOf printDoc_PrintPage
            AddHandler printDoc.EndPrint, AddressOf printDoc_EndPrint

            Dim printDlg As New PrintDialog()
            printDlg.Document = printDoc
            printDlg.AllowSelection = True
            printDlg.AllowSomePages = True
            If printDlg.ShowDialog() = DialogResult.OK Then
                printDoc.Print()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub printDoc_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs)
        Try
            m_nFirstCharOnPage = 0
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Draws one page with GDI+. The _pcbMenu image is stretched over the margin area grown by 80
    ''' hundredths of an inch on each side; for example, margin X 100 and width 650 give X 20 and
    ''' width 810. Then the text is drawn centred across that width, top to bottom.
    ''' </summary>
    Private Sub printDoc_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Try
            Dim offsetX As Integer = 80
            Dim offsetY As Integer = 80
            Dim destRect As New Rectangle(e.MarginBounds.X - offsetX, e.MarginBounds.Y - offsetY, e.MarginBounds.Width + offsetX * 2, e.MarginBounds.Height + offsetY * 2)
            e.Graphics.DrawImage(_pcbMenu.Image, destRect)

            Dim stringFormat As New StringFormat(StringFormatFlags.NoClip)
            stringFormat.Alignment = StringAlignment.Center
            stringFormat.LineAlignment = StringAlignment.Center

            Dim stringFormat2 As New StringFormat(StringFormatFlags.NoClip)
            stringFormat2.Alignment = StringAlignment.Near
            stringFormat2.LineAlignment = StringAlignment.Center

            Dim fontT As New Font("Comic Sans MS", 36, FontStyle.Italic Or FontStyle.Bold)
            Dim fontS As New Font("Comic Sans MS", 20, FontStyle.Italic Or FontStyle.Bold)
            Dim fontD As New Font("Comic Sans MS", 24, FontStyle.Italic Or FontStyle.Bold)
            Dim fontV As New Font("Comic Sans MS", 24, FontStyle.Italic)

            ' Calculate the area to render
            Dim x As Single = destRect.X
            ' The title starts 150 units below the image's top edge.
            Dim y As Single = destRect.Y + 150

            ' Vertical steps are fixed: +70 after the title, +50 after the validity line, +40
            ' after each course, +30 per article and +20 between courses. With destRect.Y at 20,
            ' the title is at 170, the validity line at 240, the first course at 290 and its first
            ' article at 330.
            e.Graphics.DrawString(_MENU.DENOMINAZIONE, fontT, Brushes.Black, New RectangleF(x, y, destRect.Width, fontT.Height), stringFormat)
            y = y + 70
            Select Case _VG_MENU_ModalitaConfigurazione
                Case 1
                    e.Graphics.DrawString("Valido il " & GetNomeGiorno(CByte(Now.DayOfWeek)), fontS, Brushes.Blue, New RectangleF(x, y, destRect.Width, fontS.Height), stringFormat)
                Case 2
                    e.Graphics.DrawString("Valido il " & Now.Date, fontS, Brushes.Blue, New RectangleF(x, y, destRect.Width, fontS.Height), stringFormat)
                ' Static mode prints "Valido oggi", whereas the RTF preview has no validity line
                ' in that mode.
                Case Else
                    e.Graphics.DrawString("Valido oggi", fontS, Brushes.Blue, New RectangleF(x, y, destRect.Width, fontS.Height), stringFormat)
            End Select
            y = y + 50
            If IsNothing(_MENU.MATRICE_MENU_COMPONENTI) = False Then
                For i As Integer = 0 To UBound(_MENU.MATRICE_MENU_COMPONENTI)
                    If _MENU.MATRICE_MENU_COMPONENTI(i).LOGICALDELETED = False Then
                        With _MENU.MATRICE_MENU_COMPONENTI(i)
                            Dim portata As String = Entita_PORTATA.GetDENOMINAZIONE(.IDPORTATA)
                            Dim denominazione As String = CStr(.QTA) & " " & portata
                            ' A quantity above 1 is printed as the course name followed by " x"
                            ' and the quantity, matching the preview.
                            e.Graphics.DrawString(CStr(IIf(.QTA > 1, portata & " x" & .QTA, portata)), fontD, Brushes.Black, New RectangleF(x, y, destRect.Width, fontD.Height), stringFormat)
                            y = y + 40
                            Dim rows() As DataRow = Entita_PORTATA_CONFIGURAZIONE.GetDataTableEntita("", 1, _VG_MENU_ModalitaConfigurazione, CByte(Now.DayOfWeek), Now.Date, .IDPORTATA).Select
                            For Each row As DataRow In rows
                                e.Graphics.DrawString(CStr(row("DENART")), fontV, Brushes.Black, New RectangleF(x, y, destRect.Width, fontV.Height), stringFormat)
                                y = y + 30
                            Next
                            y = y + 20
                        End With
                    End If
                Next
            End If

            ' The fonts and formats are created anew on every page, so they are disposed here once
            ' drawing ends.
            fontT.Dispose()
            fontS.Dispose()
            fontD.Dispose()
            fontV.Dispose()
            stringFormat.Dispose()
            stringFormat2.Dispose()

            ' Always a single page: text below the page bottom is not carried onto a further page.
            e.HasMorePages = False
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Runs after the last page and releases the RichTextBoxEx's formatting cache before
    ''' _btnMenuStampa_Click disposes it.
    ''' </summary>
    Private Sub printDoc_EndPrint(ByVal sender As Object, ByVal e As PrintEventArgs)
        Try
            _rtbEX.FormatRangeDone()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

End Class
