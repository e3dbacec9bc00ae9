' Lets a touch-map operator book tables, seat walk-in customers on the selected table, and assign,
' open, move or delete bookings listed in a grid. The constructor receives the caller, the map
' group number and the selected map button, loads the grid through Get_DT_Prenotazioni, and starts
' a timer that rebinds the grid only when the query result changes. Modal helpers return their
' input in two ways: keypad events fill two buffer fields that are read after ShowDialog returns,
' and other dialogs use the public write-only properties. Each database helper opens its own
' connection and shows any error instead of rethrowing it, and Insert_Prenotazione reports success
' through _inserimentoRiuscito. The print section either sends one reserved-table card per row to
' a chosen system printer or opens a report for the DAL/AL range.
Imports ElriTor
Imports ElriTor.TastierinoNumericoNEW
Imports ElriTor.GestioneErrori
Imports ElriTor.GestioneDB
Imports ElriTor.Libreria_Impostazioni

''' <summary>
''' Form for the bookings of the table map, bound to one map group and one map button that are fixed
''' when the form is built.
''' </summary>
Public Class A183_MapTouch_Prenotazioni

#Region "GESTIONE GRAFICA - CODICE STANDARD"
    '	 /----------------------------------------------------------------------------
    Dim _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm = Nothing
    '	 \----------------------------------------------------------------------------
    'NOME DEL FORM CORRENTE
    Private Const NOMEFORM As String = "A183_MapTouch_Prenotazioni"
    'PREFIX X MESSAGGI UTENTE
    Private Const MSGPREFX As String = "XXXX"
    ' INIZIO 
    ' Codice standard per la gestione degli ingrandimenti (per le mdiChild), con
    ' quanto segue si intercettano gli eventi di chiusura della form, di perdita di focus
    ' e quella per cui si presta la gestione dell'ingrandimento.
    Private _contenitoreMDI As Form = Nothing
    ''' <summary>
    ''' Caller passed to the constructor. It is cast to A180_MapTouch whenever a table is opened or
    ''' its account is reset, and it is handed to the on-screen keyboard as that dialog's first
    ''' argument.
    ''' </summary>
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' The X and Y offsets are added to the title height and border width given to the scaling
    ''' helper. They are forced to zero when no MDI container is supplied.
    ''' </summary>
    Private _offsetMDIX As Decimal = Decimal.Zero
    Private _offsetMDIY As Decimal = Decimal.Zero

    Private _numeroGruppo As Byte = 1
    ''' <summary>
    ''' Map button selected by the caller. selezionato says whether a table is chosen, and label2
    ''' holds the table number used by every table-bound action on this form.
    ''' </summary>
    Private _pulsante As ElriTor.MapTouch.PULSANTE
    ''' <summary>
    ''' Last loaded bookings table. It is the grid's data source and the baseline that the timer
    ''' compares each fresh query against.
    ''' </summary>
    Private _DT_Prenotazioni As DataTable = Nothing
    ''' <summary>
    ''' Start of the booking range, assigned at the end of the constructor. Only the print query and
    ''' the report parameters read it, together with _prenotazioniAL.
    ''' </summary>
    Private _prenotazioniDAL As DateTime = Now
    Private _prenotazioniAL As DateTime = Now

    ''' <summary>
    ''' Backing field of DATA_PRENOTAZIONE. When a booking is saved, only its year, month and day
    ''' are used; the time comes from _ora and _minuti.
    ''' </summary>
    Private _dataPrenotazione As DateTime = Now
    ''' <summary>
    ''' Hour of the new booking, kept apart from the date. The increment and decrement buttons move
    ''' _minuti in 15-minute steps, but the ORE and MINUTI setters accept any value.
    ''' </summary>
    Private _ora As Byte = 0
    Private _minuti As Byte = 0
    ''' <summary>
    ''' Declared WithEvents so that the three keypad handlers below receive its events. A new keypad
    ''' is created for each use and the field is cleared once ShowDialog returns.
    ''' </summary>
    Friend WithEvents _tastNum As ElriTor.TastierinoNumericoNEW
    ''' <summary>
    ''' Value confirmed on the keypad. Callers reset it to zero before opening the dialog and read
    ''' it after the dialog closes.
    ''' </summary>
    Private _bufferTastierino As Decimal
    ''' <summary>
    ''' Set to True when the keypad is cancelled, so that callers can tell a cancellation from a
    ''' confirmed value.
    ''' </summary>
    Private _bufferAnnulloTastierino As Boolean

    ''' <summary>
    ''' Runs while the modal keypad is still open, so the buffer already holds the confirmed value
    ''' when ShowDialog returns to the caller. The percentage and single-item flags are ignored.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            _bufferTastierino = valore
        Catch Err As Exception
            Dim _errore As Integer = ElriTor.GestioneErrori.TraceErr(Err, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try
    End Sub
    ''' <summary>
    ''' Values typed before confirmation are ignored; only the confirmation event stores a value.
    ''' </summary>
    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try
            'IMMISSIONE CAMBIATA
        Catch Err As Exception
            Dim _errore As Integer = ElriTor.GestioneErrori.TraceErr(Err, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try
    End Sub
    ''' <summary>
    ''' Flags a cancellation. A caller that sees this flag leaves its label or action untouched.
    ''' </summary>
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            _bufferAnnulloTastierino = True
        Catch Err As Exception
            Dim _errore As Integer = ElriTor.GestioneErrori.TraceErr(Err, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try
    End Sub


    ''' <summary>
    ''' Booking date. The setter also rewrites the date label as the Italian weekday, day number,
    ''' Italian month name and year; for example a Friday on day 14 of month 3 shows "Venerdì 14
    ''' Marzo" followed by the year.
    ''' </summary>
    Public Property DATA_PRENOTAZIONE() As DateTime
        Get
            Return _dataPrenotazione
        End Get
        Set(ByVal value As DateTime)
            _dataPrenotazione = value
            ' DayOfWeek counts Sunday as 0 and Saturday as 6. That is why GetNomeGiorno maps 0 to
            ' Domenica and 1 to Lunedì.
            _lblData.Text = GetNomeGiorno(CByte(value.DayOfWeek)) & " " & value.Day & " " & GetNomeMese(CByte(value.Month)) & " " & value.Year
        End Set
    End Property

    ''' <summary>
    ''' Maps a month number from 1 to 12 to its Italian name. Any other number matches no case and
    ''' returns an empty string.
    ''' </summary>
    Private Function GetNomeMese(ByVal numero As Byte) As String
        Dim _out As String = ""
        Try
            Select Case numero
                Case 1
                    _out = "Gennaio"
                Case 2
                    _out = "Febbraio"
                Case 3
                    _out = "Marzo"
                Case 4
                    _out = "Aprile"
                Case 5
                    _out = "Maggio"
                Case 6
                    _out = "Giugno"
                Case 7
                    _out = "Luglio"
                Case 8
                    _out = "Agosto"
                Case 9
                    _out = "Settembre"
                Case 10
                    _out = "Ottobre"
                Case 11
                    _out = "Novembre"
                Case 12
                    _out = "Dicembre"
            End Select
        Catch Err As Exception
            Dim _errore As Integer = ElriTor.GestioneErrori.TraceErr(Err, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try
Uscita:
        Return _out
    End Function

    ''' <summary>
    ''' Maps a DayOfWeek number from 0 to 6 to its Italian name. Values above 6 match no case and
    ''' return an empty string.
    ''' </summary>
    Private Function GetNomeGiorno(ByVal numero As Byte) As String
        Dim _out As String = ""
        Try
            Select Case numero
                Case 1
                    _out = "Lunedì"
                Case 2
                    _out = "Martedì"
                Case 3
                    _out = "Mercoledì"
                Case 4
                    _out = "Giovedi"
                Case 5
                    _out = "Venerdì"
                Case 6
                    _out = "Sabato"
                Case 0
                    _out = "Domenica"
            End Select
        Catch Err As Exception
            Dim _errore As Integer = ElriTor.GestioneErrori.TraceErr(Err, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try
Uscita:
        Return _out
    End Function

    ''' <summary>
    ''' Opens the date selector seeded with the current booking date. The selector receives this
    ''' form as its first argument, and nothing is read back here after it closes.
    ''' </summary>
    Private Sub _lblData_Click(sender As Object, e As EventArgs) Handles _lblData.Click
        Try
            Dim CLS As New V025_CommonDataSelector(Me, Nothing, Decimal.Zero, Decimal.Zero, DATA_PRENOTAZIONE)
            CLS.ShowDialog(Me)
        Catch Err As Exception
            Dim _errore As Integer = ElriTor.GestioneErrori.TraceErr(Err, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the form for one map group and one selected button. InitializeComponent must run
    ''' first because every control touched below is created there. The PRENO_DAL and PRENO_AL range
    ''' is stored last; the first grid load does not use it.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal,
                   ByVal numeroGruppo As Byte, ByVal pulsante As ElriTor.MapTouch.PULSANTE,
                   ByVal PRENO_DAL As DateTime, ByVal PRENO_AL As DateTime)
        Try
            Me.InitializeComponent()

            _chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            ' The fixed size of 924 by 630 matches the last two arguments given to the scaling
            ' helper below.
            With Me
                .Width = 924
                .Height = 630
                ' font e posizione
                Dim singleFontSize As Decimal = 8.25D
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(singleFontSize), .Font.Style)
                .Location = New Point(37, 34)
                ' With an MDI container the form becomes its child. Without one the offsets are
                ' zeroed, so the scaling helper uses only the global title and border sizes.
                If Not (IsNothing(Me._contenitoreMDI)) Then
                    .MdiParent = Me._contenitoreMDI
                Else
                    Me._offsetMDIX = 0
                    Me._offsetMDIY = 0
                End If
            End With
            ' INIZIO 
            ' ISTANZIO LA CLASSE DI SCALING DEL FORM
            Me._CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me, _
                                                                             1024, 768, _
                                                                             _VG_SCALING_titoloHeightFTW + Me._offsetMDIY, _
                                                                             _VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _
                                                                             _VG_SCALING_bordoHeightFTW, _
                                                                             _VG_SCALING_offsetFonts, _
                                                                             _VG_SCALING_antisbordo, _
                                                                             924, 630)
            ' FINE

            CaricaImmagini()

            ' Sets the window caption.
            CaricaTesti()

            _numeroGruppo = numeroGruppo
            _pulsante = pulsante
            ' The selected-table filter needs label2, so its radio button is usable only when the
            ' caller passed a selected table.
            _rdbSoloTavoloSelezionato.Enabled = _pulsante.selezionato


            ' Fills the entry fields with their defaults: no name, 2 people and the next full hour
            ' two hours ahead.
            ResetCampiPrenotazione()

            _DT_Prenotazioni = Nothing
            ' The codes are sent uppercase as NChar(3). The radio buttons' states at this point
            ' decide which filter is applied.
            _DT_Prenotazioni = Get_DT_Prenotazioni(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper)
            _dgvPrenotazioni.DataSource = _DT_Prenotazioni

            ' The timer is enabled only after the first load, so its first tick already has a
            ' table to compare against.
            _timerAggiorna.Enabled = True

            ' Booking range used only by the print section.
            _prenotazioniDAL = PRENO_DAL
            _prenotazioniAL = PRENO_AL
        Catch ex As Exception
            Dim _errore As Integer = ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Dim _errore As Integer = ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the caption shown on the form's title bar.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
                ' carica testi
                .Text = "   Prenotazioni Tavolo"
            End With
        Catch ex As Exception
            Dim _errore As Integer = ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
        Catch Err As Exception
            Dim _errore As Integer = ElriTor.GestioneErrori.TraceErr(Err, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try
    End Sub
    ''' <summary>
    ''' Disposes the scaling helper created in the constructor and forces a memory clean. A failed
    ''' clean raises ERROR_CLEAR_HM, which the Catch below shows to the user.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' INIZIO 
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing
            ' FINE
            ' PULIZIA MEMORIA
            If Not GestioneMemoria.Clean_GC() Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If
        Catch ex As Exception
            Dim _errore As Integer = ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try
    End Sub
#End Region
#Region "GESTIONE GRAFICA - CUSTOM"
    ''' <summary>
    ''' Closes the form without saving anything.
    ''' </summary>
    Private Sub bnAnnulla_Click(sender As Object, e As EventArgs) Handles _bnAnnulla.Click
        Try
            Close()
        Catch Err As Exception
            Dim _errore As Integer = ElriTor.GestioneErrori.TraceErr(Err, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Restores the default entry fields. It runs at construction and again after a successful
    ''' booking insert.
    ''' </summary>
    Private Sub ResetCampiPrenotazione()
        Try
            _lblNomePrenotazione.Text = ""
            _lblCodiceClienteNoto.Text = ""
            ' The number 2 is converted implicitly to the text "2". Later code converts this label
            ' back to a number.
            _lblPersone.Text = 2
            ' Default time is two hours ahead, on the whole hour: at 19:40 it proposes 21:00, at
            ' 22:40 it proposes 0:00 of the next day.
            DATA_PRENOTAZIONE = Now.Date.AddHours(Now.Hour + 2)
            ' The hour is read back from the rounded date, so the minutes always start at 0; for
            ' example, at 19:40 the proposed hour is 21.
            _ora = DATA_PRENOTAZIONE.Hour
            _minuti = 0
            ' The hour is shown without padding and the minutes with two digits, so 21 and 0
            ' display as "21:00".
            _lblOrario.Text = _ora.ToString + ":" + Format(_minuti, "00")
        Catch Err As Exception
            Dim _errore As Integer = ElriTor.GestioneErrori.TraceErr(Err, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try
    End Sub


    ''' <summary>
    ''' Opens the on-screen keyboard seeded with the current name. The name label itself is passed
    ''' to the keyboard, and this handler reads nothing back once the dialog closes.
    ''' </summary>
    Private Sub _lblNomePrenotazione_Click(sender As Object, e As EventArgs) Handles _lblNomePrenotazione.Click
        Try
            Dim _cls As New V014_CommonKeyboard(_chiamante, Nothing, Decimal.Zero, Decimal.Zero, _lblNomePrenotazione.Text, "", _lblNomePrenotazione, 0)
            With _cls
                .ShowDialog()
                .Dispose()
                ' Moves the focus to the insert button once the name has been entered.
                _btnInserisciPrenotazione.Focus()
            End With
            _cls = Nothing
        Catch Err As Exception
            Dim _errore As Integer = ElriTor.GestioneErrori.TraceErr(Err, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try
    End Sub


    ''' <summary>
    ''' Edits the number of people on the keypad, seeded with the current count. A cancellation
    ''' leaves the label unchanged. A confirmed 0 becomes 1, so confirming 0 shows "1" and
    ''' confirming 4 shows "4".
    ''' </summary>
    Private Sub _lblPersone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblPersone.Click
        Try
            _bufferTastierino = Decimal.Zero
            _bufferAnnulloTastierino = False
            ' The keypad is owned by this form's ParentForm and titled "Numero persone".
            _tastNum = New ElriTor.TastierinoNumericoNEW(Me.ParentForm, "Numero persone", CType(_lblPersone.Text, Integer), False, False, False, 0, True)
            _tastNum.ShowDialog()
            ' The field is cleared once ShowDialog returns; by then the value has already reached
            ' the buffer through the event handlers.
            _tastNum = Nothing
            If _bufferAnnulloTastierino = False Then
                If _bufferTastierino = Decimal.Zero Then
                    _bufferTastierino = Decimal.One
                End If
                _lblPersone.Text = _bufferTastierino.ToString
            End If
        Catch ex As Exception
            Dim _errore As Integer = ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the time forward by 15 minutes. After :45 it goes to :00 of the next hour, and 23:45
    ''' becomes 0:00 while the date stays the same. Minutes off the quarter grid, such as 20 set
    ''' through MINUTI, snap to 0 without changing the hour.
    ''' </summary>
    Private Sub _btnIncOrario_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnIncOrario.Click
        Try
            Select Case _minuti
                Case 0
                    _minuti = 15
                Case 15
                    _minuti = 30
                Case 30
                    _minuti = 45
                Case 45
                    _minuti = 0
                    If _ora = 23 Then
                        _ora = 0
                    Else
                        _ora += 1
                    End If
                Case Else
                    _minuti = 0
            End Select
            _lblOrario.Text = _ora.ToString + ":" + Format(_minuti, "00")
        Catch ex As Exception
            Dim _errore As Integer = ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the time back by 15 minutes. From :00 it goes to :45 of the previous hour, and 0:00
    ''' becomes 23:45 on the same date. Minutes off the quarter grid snap to 0.
    ''' </summary>
    Private Sub _btnDecOrario_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnDecOrario.Click
        Try
            Select Case _minuti
                Case 0
                    _minuti = 45
                    If _ora = 0 Then
                        _ora = 23
                    Else
                        _ora -= 1
                    End If
                Case 15
                    _minuti = 0
                Case 30
                    _minuti = 15
                Case 45
                    _minuti = 30
                Case Else
                    _minuti = 0
            End Select
            _lblOrario.Text = _ora.ToString + ":" + Format(_minuti, "00")
        Catch ex As Exception
            Dim _errore As Integer = ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the time selector seeded with the current hour and minutes. Nothing is read back here;
    ''' ORE and MINUTI are the public setters that update the shown time.
    ''' </summary>
    Private Sub _lblOrario_Click(sender As Object, e As EventArgs) Handles _lblOrario.Click
        Try
            Dim _cls As New V020_CommonTimeSelector(Me, Nothing, Decimal.Zero, Decimal.Zero, _ora, _minuti)
            _cls.ShowDialog(Me)
        Catch ex As Exception
            Dim _errore As Integer = ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try
    End Sub


    ''' <summary>
    ''' Saves a booking. A name is required, and the booking date plus _ora and _minuti must not be
    ''' in the past. The row is inserted, the fields are reset, the grid is reloaded and the form
    ''' closes. If the insert fails, the form stays open with the entered data kept.
    ''' </summary>
    Private Sub _btnInserisciPrenotazione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnInserisciPrenotazione.Click
        Try
            If _lblNomePrenotazione.Text.Trim = "" Then
                VisualizzazioneMessaggi.MSG_INFO("Inserire il nome di chi prenota", True)
                Exit Sub
            End If

            ' This local combines the date's day with the selected time and hides the field of the
            ' same name. For example, the current day with 20:15 at a current time of 20:30 is
            ' rejected as retroactive.
            Dim _dataPrenotazione As DateTime = New DateTime(DATA_PRENOTAZIONE.Year, DATA_PRENOTAZIONE.Month, DATA_PRENOTAZIONE.Day, _ora, _minuti, 0)

            If _dataPrenotazione < Now Then
                VisualizzazioneMessaggi.MSG_INFO("Impossibile effettuare prenotazioni retroattive", True)
                Exit Sub
            End If

            ' State 0 is a booking without a table. A selected table makes it state 1 and stores
            ' its number. The grid handler later acts on states 0, 1 and 2.
            Dim _statoApertura As Integer = 0
            Dim _numerotavolo As String = ""
            If _pulsante.selezionato = True Then
                _statoApertura = 1
                _numerotavolo = _pulsante.label2
            End If

            ' The same date is passed as the booking, opening and closing date. The people count
            ' is converted from its label to a Byte.
            Insert_Prenotazione(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, _dataPrenotazione, _lblNomePrenotazione.Text, _lblCodiceClienteNoto.Text, CType(_lblPersone.Text, Byte), _numerotavolo, _statoApertura, _dataPrenotazione, _dataPrenotazione)
            ' A failed insert has already been shown inside Insert_Prenotazione, so the entered
            ' data is simply kept.
            If Not _inserimentoRiuscito Then Exit Sub

            ResetCampiPrenotazione()

            _DT_Prenotazioni = Nothing
            _DT_Prenotazioni = Get_DT_Prenotazioni(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper)
            _dgvPrenotazioni.DataSource = _DT_Prenotazioni

            Me.Close()
        Catch ex As Exception
            Dim _errore As Integer = ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try
    End Sub

    ''' <summary>
    ''' Shared handler for the direct-seating buttons, which need a selected table. The clicked
    ''' control's name picks 1 to 4 people. The X button opens the keypad seeded with 5, does
    ''' nothing on cancel, and turns a confirmed 0 into 1.
    ''' </summary>
    Private Sub _btnInserimentoDiretto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnXDiretti.Click, _btn4Diretti.Click, _btn3Diretti.Click, _btn2Diretti.Click, _btn1Diretto.Click
        Try
            Dim _numeroPersone As Integer = 2
            Dim _numerotavolo$ = ""

            If _pulsante.selezionato = False Then
                VisualizzazioneMessaggi.MSG_INFO("Selezionare prima un tavolo dalla mappa", True)
                Exit Sub
            End If
            _numerotavolo = _pulsante.label2
            Select Case CType(sender, Control).Name
                Case "_btn1Diretto"
                    InserimentoDiretto(1)

                Case "_btn2Diretti"
                    InserimentoDiretto(2)

                Case "_btn3Diretti"
                    InserimentoDiretto(3)

                Case "_btn4Diretti"
                    InserimentoDiretto(4)

                Case "_btnXDiretti"
                    _bufferTastierino = Decimal.Zero
                    _bufferAnnulloTastierino = False
                    _tastNum = New ElriTor.TastierinoNumericoNEW(Me.ParentForm, "Numero persone", 5, False, False, False, 0, True)
                    _tastNum.ShowDialog()
                    _tastNum = Nothing
                    If _bufferAnnulloTastierino = False Then
                        If _bufferTastierino = Decimal.Zero Then
                            _bufferTastierino = Decimal.One
                        End If
                        ' The Decimal buffer is converted to the Byte parameter of
                        ' InserimentoDiretto.
                        InserimentoDiretto(_bufferTastierino)
                    End If
            End Select

        Catch ex As Exception
            Dim _errore As Integer = ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try

    End Sub
    ''' <summary>
    ''' Seats people directly on the selected table. It checks that the table is free, inserts a
    ''' state-2 row for a generic customer with the current time as all three dates, tells the
    ''' caller to reset that table's account and set the covers, then closes. If the check or the
    ''' insert fails, the caller is not touched.
    ''' </summary>
    Private Sub InserimentoDiretto(ByVal numeroPersone As Byte)
        Try
            Dim _numerotavolo$
            Dim _statoApertura As Integer = 2
            _numerotavolo = _pulsante.label2


            ' Check_Tavolo_Libero returns False also when the query fails, so an error stops the
            ' seating as if the table were occupied.
            If Check_Tavolo_Libero(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, _numerotavolo) = False Then
                VisualizzazioneMessaggi.MSG_INFO("Il tavolo risulta già occupato", True)
                Exit Sub
            End If


            Insert_Prenotazione(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, Now, "CLIENTE GENERICO", "", _
                                numeroPersone, _numerotavolo, _statoApertura, Now, Now)
            If Not _inserimentoRiuscito Then Exit Sub


            ' The caller must be an A180_MapTouch. If the cast fails, the error is shown after the
            ' row has already been inserted.
            CType(_chiamante, A180_MapTouch).GeneraEvento_MAPTOUCH_Reset_Conto(_numerotavolo)
            CType(_chiamante, A180_MapTouch).ImpostaCopertiSuScontrino(numeroPersone)

            Me.Close()
        Catch Err As Exception
            Dim _errore As Integer = ElriTor.GestioneErrori.TraceErr(Err, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the bookings grid. The map-group filter is set when the current-map radio button is
    ''' checked and the table filter when the selected-table one is; otherwise 0 and an empty string
    ''' are sent. On an error the message is shown and the table is returned empty or as far as it
    ''' was filled.
    ''' </summary>
    Private Function Get_DT_Prenotazioni(ByVal codiceCliente As String, ByVal codiceAzienda As String) As DataTable
        Dim _DT_out As New DataTable("PRENOTAZIONI")
        Using conn As New SqlClient.SqlConnection

            Try

                Dim _filtro_gruppoTouch As Byte = 0
                Dim _filtro_numerotavolo As String = ""

                If _rdbMappaCorrente.Checked Then
                    _filtro_gruppoTouch = _numeroGruppo
                ElseIf _rdbSoloTavoloSelezionato.Checked Then
                    _filtro_numerotavolo = _pulsante.label2
                End If

                conn.ConnectionString = getStringConnection()
                conn.Open()
                ' _par(3) declares four slots, indexes 0 to 3, one per stored-procedure parameter.
                Dim _par(3) As SqlClient.SqlParameter
                _par(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
                _par(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
                _par(2) = GetPar__IN("@FILTRO_GRUPPOTOUCH", _filtro_gruppoTouch, SqlDbType.TinyInt, 0)
                _par(3) = GetPar__IN("@FILTRO_NUMEROTAVOLO", _filtro_numerotavolo, SqlDbType.NVarChar, 50)
                FillDataTableBySPInTransazione(conn, Nothing, "SP_MAP_STATO_TAVOLI_SELECT", _par, _DT_out)
            Catch Err As Exception
                Dim _errore As Integer = GestioneErrori.TraceErr(Err, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
                VisualizzazioneMessaggi.MSG_ERR(_errore, True)
            Finally
                ' The connection is handed to DestroyConnection on success and on failure, before
                ' Using disposes it.
                DestroyConnection(conn)
            End Try
        End Using
Uscita:
        Return _DT_out
    End Function

    ''' <summary>
    ''' Result flag of the last Insert_Prenotazione call. Both insert paths read it right after the
    ''' call to decide whether to go on.
    ''' </summary>
    Private _inserimentoRiuscito As Boolean

    ''' <summary>
    ''' Inserts one row in SP_MAP_STATO_TAVOLI. Errors are shown but not rethrown; _inserimentoRiuscito
    ''' tells the callers whether the row was saved.
    ''' </summary>
    Private Sub Insert_Prenotazione(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal dataPrenotazione As DateTime,
                                    ByVal nomePrenotazione As String, ByVal codCliente As String, ByVal postiPrenotati As Byte,
                                    ByVal numeroTavolo As String, ByVal statoPrenotazione As Byte,
                                    ByVal dataApertura As DateTime, ByVal dataChiusura As DateTime)
        ' Cleared first, so a True left by an earlier insert cannot hide a failure of this one.
        _inserimentoRiuscito = False
        Using conn As New SqlClient.SqlConnection
            Try
                conn.ConnectionString = getStringConnection()
                conn.Open()
                Dim _par(9) As SqlClient.SqlParameter
                _par(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
                _par(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
                _par(2) = GetPar__IN("@DATAPRENOTAZIONE", dataPrenotazione, SqlDbType.SmallDateTime, 0)
                _par(3) = GetPar__IN("@NOMEPRENOTAZIONE", nomePrenotazione, SqlDbType.VarChar, 100)
                _par(4) = GetPar__IN("@CODCLIENTE", codCliente, SqlDbType.NChar, 16)
                _par(5) = GetPar__IN("@POSTIPRENOTATI", postiPrenotati, SqlDbType.TinyInt, 0)
                _par(6) = GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
                _par(7) = GetPar__IN("@STATOPRENOTAZIONE", statoPrenotazione, SqlDbType.TinyInt, 0)
                _par(8) = GetPar__IN("@DATAAPERTURA", dataApertura, SqlDbType.SmallDateTime, 0)
                _par(9) = GetPar__IN("@DATACHIUSURA", dataChiusura, SqlDbType.SmallDateTime, 0)
                EseguiSPInTransazione(conn, Nothing, "SP_MAP_STATO_TAVOLI_INSERT", _par, 0)
                ' Set only when the stored procedure returned without throwing. Any exception
                ' skips this line and leaves the flag False.
                _inserimentoRiuscito = True
            Catch Err As Exception
                Dim _errore As Integer = GestioneErrori.TraceErr(Err, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
                VisualizzazioneMessaggi.MSG_ERR(_errore, True)
            Finally
                DestroyConnection(conn)
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Assigns a table number to an existing booking by its ID. The grid calls it for state-0 rows
    ''' in column 5.
    ''' </summary>
    Private Sub Assegna_tavolo(ByVal ID As Long, ByVal numeroTavolo As String)
        Using conn As New SqlClient.SqlConnection
            Try
                conn.ConnectionString = getStringConnection()
                conn.Open()
                Dim _par(1) As SqlClient.SqlParameter
                _par(0) = GetPar__IN("@ID", ID, SqlDbType.BigInt, 0)
                _par(1) = GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
                EseguiSPInTransazione(conn, Nothing, "SP_MAP_STATO_TAVOLI_ASSEGNA_TAVOLO", _par, 0)
            Catch Err As Exception
                Dim _errore As Integer = GestioneErrori.TraceErr(Err, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
                VisualizzazioneMessaggi.MSG_ERR(_errore, True)
            Finally
                DestroyConnection(conn)
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Marks the table of an existing booking as occupied. The grid calls it when a state-1 booking
    ''' is opened for today.
    ''' </summary>
    Private Sub Occupa_tavolo(ByVal ID As Long, ByVal numeroTavolo As String)
        Using conn As New SqlClient.SqlConnection
            Try
                conn.ConnectionString = getStringConnection()
                conn.Open()
                Dim _par(1) As SqlClient.SqlParameter
                _par(0) = GetPar__IN("@ID", ID, SqlDbType.BigInt, 0)
                _par(1) = GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
                EseguiSPInTransazione(conn, Nothing, "SP_MAP_STATO_TAVOLI_OCCUPA_TAVOLO", _par, 0)
            Catch Err As Exception
                Dim _errore As Integer = GestioneErrori.TraceErr(Err, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
                VisualizzazioneMessaggi.MSG_ERR(_errore, True)
            Finally
                DestroyConnection(conn)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Moves a booking, by its ID, to another table number. The grid calls it from column 6 for
    ''' state-1 and state-2 rows.
    ''' </summary>
    Private Sub Sposta_tavolo(ByVal ID As Long, ByVal numeroTavolo As String)
        Using conn As New SqlClient.SqlConnection
            Try
                conn.ConnectionString = getStringConnection()
                conn.Open()
                Dim _par(1) As SqlClient.SqlParameter
                _par(0) = GetPar__IN("@ID", ID, SqlDbType.BigInt, 0)
                _par(1) = GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
                EseguiSPInTransazione(conn, Nothing, "SP_MAP_STATO_TAVOLI_SPOSTA_TAVOLO", _par, 0)
            Catch Err As Exception
                Dim _errore As Integer = GestioneErrori.TraceErr(Err, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
                VisualizzazioneMessaggi.MSG_ERR(_errore, True)
            Finally
                DestroyConnection(conn)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Deletes a booking by its ID. The grid calls it from column 7 after a confirmation.
    ''' </summary>
    Private Sub Elimina_Prenotazione(ByVal ID As Long)
        Using conn As New SqlClient.SqlConnection
            Try
                conn.ConnectionString = getStringConnection()
                conn.Open()
                Dim _par(0) As SqlClient.SqlParameter
                _par(0) = GetPar__IN("@ID", ID, SqlDbType.BigInt, 0)
                EseguiSPInTransazione(conn, Nothing, "SP_MAP_STATO_TAVOLI_ELIMINA_PRENOTAZIONE", _par, 0)
            Catch Err As Exception
                Dim _errore As Integer = GestioneErrori.TraceErr(Err, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
                VisualizzazioneMessaggi.MSG_ERR(_errore, True)
            Finally
                DestroyConnection(conn)
            End Try
        End Using
    End Sub
    Private Function Check_Tavolo_Libero(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal numeroTavolo As String) As Boolean
        Dim _libero As Boolean = False
        Using conn As New SqlClient.SqlConnection
            Try
                conn.ConnectionString = getStringConnection()
                conn.Open()
                Dim _par(3) As SqlClient.SqlParameter
                _par(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
                _par(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
                _par(2) = GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
                _par(3) = GetPar_OUT("@OK", False, SqlDbType.Bit, 0)
                EseguiSPInTransazione(conn, Nothing, "SP_MAP_STATO_TAVOLI_CHECK_TAVOLO_LIBERO", _par, 0)
                If _par(3).Value = True Then
                    _libero = True
                End If
            Catch Err As Exception
                Dim _errore As Integer = GestioneErrori.TraceErr(Err, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
                VisualizzazioneMessaggi.MSG_ERR(_errore, True)
            Finally
                DestroyConnection(conn)
            End Try
        End Using
Uscita:
        Return _libero
    End Function

    ''' <summary>
    ''' Handles single and double clicks on grid cells. Header clicks, with RowIndex below 0, are
    ''' ignored. Column 5 runs the state's next step, column 6 moves the booking to the selected
    ''' table, and column 7 deletes it. The ID, state, seats and customer code are read from fixed
    ''' column names.
    ''' </summary>
    Private Sub _dgvPrenotazioni_CellMouseClickDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgvPrenotazioni.CellMouseDoubleClick, _dgvPrenotazioni.CellMouseClick
        Try
            ' GoTo Uscita jumps to the label at the end of the Try block, skipping every action.
            If e.RowIndex < 0 Then GoTo Uscita
            Dim _id As Long = CType(_dgvPrenotazioni.Rows(e.RowIndex).Cells("Column9").Value, Long)
            Dim _statoprenotazione As Byte = CType(_dgvPrenotazioni.Rows(e.RowIndex).Cells("Column13").Value, Byte)
            Dim _posti As Integer = CType(_dgvPrenotazioni.Rows(e.RowIndex).Cells("Column3").Value, Integer)
            Dim _codicecliente As String = CType(_dgvPrenotazioni.Rows(e.RowIndex).Cells("Column14").Value, String)
            Select Case e.ColumnIndex
                ' Column 5: a state-0 row gets the selected table, and a state-1 row is opened. A
                ' state-2 row does nothing here.
                Case 5
                    Select Case _statoprenotazione
                        Case 0
                            Dim _numerotavolo As String = ""
                            If _pulsante.selezionato = False Then
                                VisualizzazioneMessaggi.MSG_INFO("Selezionare prima un tavolo dalla mappa", True)
                                Exit Sub
                            End If
                            _numerotavolo = _pulsante.label2
                            Assegna_tavolo(_id, _numerotavolo)

                            _DT_Prenotazioni = Nothing
                            _DT_Prenotazioni = Get_DT_Prenotazioni(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper)
                            _dgvPrenotazioni.DataSource = _DT_Prenotazioni

                        Case 1
                            Dim _dataPrenotazione As DateTime = CType(_dgvPrenotazioni.Rows(e.RowIndex).Cells("Column10").Value, DateTime)
                            Dim _gg As DateTime
                            ' The service day starts at 06:00, so a booking at 01:30 belongs to
                            ' the previous calendar day. For example, a booking at 01:30 on day 15
                            ' gives 06:00 on day 14. It passes only when today's date is day 14,
                            ' because Now is compared on its calendar date without the same shift.
                            If _dataPrenotazione.Hour >= 6 Then
                                _gg = New DateTime(_dataPrenotazione.Year, _dataPrenotazione.Month, _dataPrenotazione.Day, 6, 0, 0)
                            Else
                                _gg = New DateTime(_dataPrenotazione.Year, _dataPrenotazione.Month, _dataPrenotazione.Day, 6, 0, 0)
                                _gg = DateAdd(DateInterval.Day, -1, _gg)
                            End If
                            If New DateTime(Now.Year, Now.Month, Now.Day, 6, 0, 0) <> _gg Then
                                VisualizzazioneMessaggi.MSG_INFO("La prenotazione non è per oggi", True)
                                Exit Sub
                            End If
                            Dim _numerotavolo$ = CType(_dgvPrenotazioni.Rows(e.RowIndex).Cells("Column4").Value, String)
                            ' The booking's own table from Column4 must be free before it is
                            ' opened.
                            If Check_Tavolo_Libero(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, _numerotavolo) = False Then
                                VisualizzazioneMessaggi.MSG_INFO("Il tavolo risulta già occupato", True)
                                Exit Sub
                            End If
                            '-- apre il tavolo e imposta i posti prenotati
                            Occupa_tavolo(_id, _numerotavolo)
                            ' Resets the table's account, sets the covers to the booked seats, and
                            ' selects the customer only when a customer code was stored.
                            CType(_chiamante, A180_MapTouch).GeneraEvento_MAPTOUCH_Reset_Conto(_numerotavolo)
                            CType(_chiamante, A180_MapTouch).ImpostaCopertiSuScontrino(_posti)
                            If _codicecliente.Trim <> "" Then
                                CType(_chiamante, A180_MapTouch).GeneraEvento_MAPTOUCH_Seleziona_Cliente(_codicecliente)
                            End If
                            _DT_Prenotazioni = Nothing
                            _DT_Prenotazioni = Get_DT_Prenotazioni(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper)
                            _dgvPrenotazioni.DataSource = _DT_Prenotazioni

                    End Select

                ' Column 6: a state-1 booking moves to the selected table after a confirmation,
                ' without a free-table check. A state-2 booking also needs the target table to be
                ' free.
                Case 6
                    Select Case _statoprenotazione
                        Case 1
                            Dim _numerotavolo$ = ""
                            If _pulsante.selezionato = False Then
                                VisualizzazioneMessaggi.MSG_INFO("Selezionare prima un tavolo dalla mappa", True)
                                Exit Sub
                            End If

                            _numerotavolo = _pulsante.label2
                            If VisualizzazioneMessaggi.MSG_QUESTION("Spostare la prenotazione attuale al tavolo " + _numerotavolo + "?", True) = True Then
                                Sposta_tavolo(_id, _numerotavolo)
                                _DT_Prenotazioni = Nothing
                                _DT_Prenotazioni = Get_DT_Prenotazioni(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper)
                                _dgvPrenotazioni.DataSource = _DT_Prenotazioni
                            End If
                        Case 2
                            Dim _numerotavolo$ = ""
                            If _pulsante.selezionato = False Then
                                VisualizzazioneMessaggi.MSG_INFO("Selezionare prima un tavolo dalla mappa", True)
                                Exit Sub
                            End If
                            _numerotavolo = _pulsante.label2
                            If Check_Tavolo_Libero(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, _numerotavolo) = False Then
                                VisualizzazioneMessaggi.MSG_INFO("Il tavolo risulta già occupato", True)
                                Exit Sub
                            End If
                            If VisualizzazioneMessaggi.MSG_QUESTION("Spostare la prenotazione attuale al tavolo " + _numerotavolo + "?" + Chr(13) + Chr(10) + "(Il conto associato al tavolo attuale verrà azzerato)", True) = True Then
                                ' The account of the current table from Column4 and that of the
                                ' target table are both reset before the row is moved, as the
                                ' confirmation message warns.
                                CType(_chiamante, A180_MapTouch).GeneraEvento_MAPTOUCH_Reset_Conto(CType(_dgvPrenotazioni.Rows(e.RowIndex).Cells("Column4").Value, String))
                                CType(_chiamante, A180_MapTouch).GeneraEvento_MAPTOUCH_Reset_Conto(_numerotavolo)
                                Sposta_tavolo(_id, _numerotavolo)
                                _DT_Prenotazioni = Nothing
                                _DT_Prenotazioni = Get_DT_Prenotazioni(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper)
                                _dgvPrenotazioni.DataSource = _DT_Prenotazioni
                            End If
                    End Select

                ' Column 7: bookings in state 0 or 1 are only deleted. For state 2 the table's
                ' account is reset first, then the row is deleted.
                Case 7
                    Select Case _statoprenotazione
                        Case 0, 1
                            If VisualizzazioneMessaggi.MSG_QUESTION("Eliminare definitivamente la prenotazione?", True) = True Then
                                Elimina_Prenotazione(_id)
                                _DT_Prenotazioni = Nothing
                                _DT_Prenotazioni = Get_DT_Prenotazioni(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper)
                                _dgvPrenotazioni.DataSource = _DT_Prenotazioni
                            End If

                        Case 2
                            If VisualizzazioneMessaggi.MSG_QUESTION("Eliminare definitivamente il conto del tavolo?", True) = True Then
                                CType(_chiamante, A180_MapTouch).GeneraEvento_MAPTOUCH_Reset_Conto(CType(_dgvPrenotazioni.Rows(e.RowIndex).Cells("Column4").Value, String))
                                Elimina_Prenotazione(_id)
                                _DT_Prenotazioni = Nothing
                                _DT_Prenotazioni = Get_DT_Prenotazioni(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper)
                                _dgvPrenotazioni.DataSource = _DT_Prenotazioni
                            End If
                    End Select
            End Select
' Target of the GoTo for header clicks; execution leaves the Try block normally.
Uscita:
        Catch Err As Exception
            Dim _errore As Integer = GestioneErrori.TraceErr(Err, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try
    End Sub


    ''' <summary>
    ''' Reloads the grid only when a fresh query differs from the current table. When they differ,
    ''' the query runs a second time and that second result is bound, so the grid is not rebound on
    ''' ticks where nothing changed.
    ''' </summary>
    Private Sub _timerAggiorna_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _timerAggiorna.Tick
        Try
            If DataTablesAreEqual(_DT_Prenotazioni, Get_DT_Prenotazioni(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper)) Then Exit Sub
            _DT_Prenotazioni = Nothing
            _DT_Prenotazioni = Get_DT_Prenotazioni(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper)
            _dgvPrenotazioni.DataSource = _DT_Prenotazioni
        Catch Err As Exception
            Dim _errore As Integer = GestioneErrori.TraceErr(Err, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try
    End Sub

    ''' <summary>
    ''' Customer selection is offered only to users with the sell-to-customers permission; for
    ''' anyone else the click does nothing. The dialog receives this form, whose NOME_PRENOTAZIONE
    ''' and CODICE_CLIENTE setters are the public entry points for a chosen customer.
    ''' </summary>
    Private Sub _btnClienteNoto_Click(sender As Object, e As EventArgs) Handles _btnClienteNoto.Click
        Try
            If _VG_UTENTE_permessi.VENDITA_VENDITAACLIENTI = True Then
                Dim cls As New B015_SelezioneCliente(Me, Nothing, Decimal.Zero, Decimal.Zero, False)
                cls.ShowDialog(Me)
            End If
        Catch Err As Exception
            Dim _errore As Integer = ElriTor.GestioneErrori.TraceErr(Err, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the booking name trimmed.
    ''' </summary>
    Public WriteOnly Property NOME_PRENOTAZIONE As String
        Set(value As String)
            _lblNomePrenotazione.Text = value.Trim
        End Set
    End Property
    ''' <summary>
    ''' Stores the customer code untrimmed. At insert it is sent as NChar(16), and when a booking is
    ''' opened a non-blank code selects that customer.
    ''' </summary>
    Public WriteOnly Property CODICE_CLIENTE As String
        Set(value As String)
            _lblCodiceClienteNoto.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Any change of the filter radio buttons reloads the grid through the timer handler. A switch
    ''' raises CheckedChanged on both the button turning off and the one turning on, and a reload
    ''' whose result matches the current table exits without rebinding.
    ''' </summary>
    Private Sub FiltroCambiato(sender As Object, e As EventArgs) Handles _rdbNessunFiltro.CheckedChanged, _rdbMappaCorrente.CheckedChanged, _rdbSoloTavoloSelezionato.CheckedChanged
        Try
            _timerAggiorna_Tick(Nothing, Nothing)
        Catch Err As Exception
            Dim _errore As Integer = GestioneErrori.TraceErr(Err, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the booking hour and refreshes the time label. No range check is done.
    ''' </summary>
    Public WriteOnly Property ORE As Byte
        Set(value As Byte)
            _ora = value
            _lblOrario.Text = _ora.ToString + ":" + Format(_minuti, "00")
        End Set
    End Property

    ''' <summary>
    ''' Sets the booking minutes and refreshes the time label. Values off the quarter grid stay
    ''' until the next increment or decrement snaps them to 0.
    ''' </summary>
    Public WriteOnly Property MINUTI As Byte
        Set(value As Byte)
            _minuti = value
            _lblOrario.Text = _ora.ToString + ":" + Format(_minuti, "00")
        End Set
    End Property

#Region "STAMPE"

    ''' <summary>
    ''' Prints or previews. With the bookings option off and a printer chosen, each returned row
    ''' becomes one reserved-table card sent to that printer. Otherwise a report opens with the
    ''' range and owner name. If neither option is on but no printer is chosen, the place-card
    ''' template is shown as a report.
    ''' </summary>
    Private Sub _bn_Anteprima_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_Anteprima.Click
        Try
            Dim _dt As DataTable = GetOGGETTIMAPPE()

            If _rb_prenotazioni.Checked = False And _cmbStampantiDiSistema.Text.Trim <> "" Then
                If Not IsNothing(_dt) Then
                    If _dt.Rows.Count > 0 Then
                        ' Each row builds its own line array and is printed as a separate job, so
                        ' every table gets its own card.
                        For Each RW As DataRow In _dt.Rows
                            Dim _stringhe() As String = Nothing
                            ' Each aggiungiElementoMatriceStringhe call grows the array by one
                            ' element, and the following line fills that new last slot through
                            ' UBound.
                            GestioneMatrici.aggiungiElementoMatriceStringhe(_stringhe)
                            ' Every card line is brought to 36 characters by UniformaStringa,
                            ' including the separator lines that are written longer.
                            _stringhe(UBound(_stringhe)) = GestioneStringhe.UniformaStringa(("  TAVOLO : ") & RW.Item("NUMEROTAVOLO"), 36, True)
                            GestioneMatrici.aggiungiElementoMatriceStringhe(_stringhe)
                            _stringhe(UBound(_stringhe)) = GestioneStringhe.UniformaStringa("_______________________________________________________", 36, True)
                            GestioneMatrici.aggiungiElementoMatriceStringhe(_stringhe)
                            _stringhe(UBound(_stringhe)) = GestioneStringhe.UniformaStringa("             RISERVATO              ", 36, True)
                            GestioneMatrici.aggiungiElementoMatriceStringhe(_stringhe)
                            _stringhe(UBound(_stringhe)) = GestioneStringhe.UniformaStringa("   ", 36, True)
                            GestioneMatrici.aggiungiElementoMatriceStringhe(_stringhe)
                            _stringhe(UBound(_stringhe)) = GestioneStringhe.UniformaStringa("   ", 36, True)
                            GestioneMatrici.aggiungiElementoMatriceStringhe(_stringhe)
                            _stringhe(UBound(_stringhe)) = GestioneStringhe.UniformaStringa(("  Sig. : ") & RW.Item("NOMEPRENOTAZIONE"), 36, True)
                            GestioneMatrici.aggiungiElementoMatriceStringhe(_stringhe)
                            _stringhe(UBound(_stringhe)) = GestioneStringhe.UniformaStringa("  per    " & RW.Item("POSTIPRENOTATI") & " Persone", 36, True)
                            GestioneMatrici.aggiungiElementoMatriceStringhe(_stringhe)
                            Dim _dataPrenotazione As DateTime = CType(RW.Item("DATAPRENOTAZIONE"), DateTime)
                            ' The card shows the hour unpadded and the minutes with two digits,
                            ' for example "20:05".
                            Dim _ora As String = _dataPrenotazione.Hour & ":" & Format(_dataPrenotazione.Minute, "00")
                            _stringhe(UBound(_stringhe)) = GestioneStringhe.UniformaStringa("  Alle   " & _ora, 36, True)
                            GestioneMatrici.aggiungiElementoMatriceStringhe(_stringhe)
                            _stringhe(UBound(_stringhe)) = GestioneStringhe.UniformaStringa("   ", 36, True)
                            GestioneMatrici.aggiungiElementoMatriceStringhe(_stringhe)
                            _stringhe(UBound(_stringhe)) = GestioneStringhe.UniformaStringa("_______________________________________________________", 36, True)
                            GestioneMatrici.aggiungiElementoMatriceStringhe(_stringhe)
                            _stringhe(UBound(_stringhe)) = GestioneStringhe.UniformaStringa("   ", 36, True)
                            ' The printer object is released by Using after each card is printed.
                            Using _stampa As New ElriTor.GestioneStampantiSistema(_cmbStampantiDiSistema.Text, "Arial", 16, FontStyle.Bold, _stringhe)
                                _stampa.Stampa()
                            End Using
                        Next

                    End If
                End If
            Else
                ' Declaring the array with upper bound 2 gives the three parameters, indexes 0 to
                ' 2, filled below.
                Dim _par As ElriTor.Values.ParametroReport() = New ElriTor.Values.ParametroReport(2) {}
                _par(0).NomeCampo = "dataInizio"
                _par(0).Valore = _prenotazioniDAL
                _par(1).NomeCampo = "dataFine"
                _par(1).Valore = _prenotazioniAL
                _par(2).NomeCampo = "nomeRagioneSociale"
                _par(2).Valore = AppParameters.Proprietario

                ' The print table is placed in a dataset named SETDATI before it is passed to the
                ' viewer.
                Dim _DS As New DataSet("SETDATI")
                _DS.Tables.Add(_dt)

                Dim _CLS As New NuovaReportViewer
                Dim _reportFilePath As String = ""
                Dim _reportFileStampatorePath As String = ""
                ' The bookings option picks the bookings template; any other case picks the
                ' place-card template.
                If _rb_prenotazioni.Checked Then
                    _reportFilePath = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\Mappa_stampe_prenotazioni.rpt"
                Else
                    _reportFilePath = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\Mappa_stampe_segnaposti.rpt"
                End If

                _CLS.VisualizzaReport(_reportFilePath, _par, _DS, _reportFileStampatorePath)
                _CLS.ShowDialog(Me)


            End If
        Catch Err As Exception
            Dim _errore As Integer = ElriTor.GestioneErrori.TraceErr(Err, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try

    End Sub

    Private Function GetOGGETTIMAPPE() As DataTable
        Dim _DT As New DataTable("RPT_STAMPA_MAPPE")
        Using conn As New SqlClient.SqlConnection

            Try

                conn.ConnectionString = getStringConnection()
                conn.Open()
                Dim _par(7) As SqlClient.SqlParameter
                _par(0) = GetPar__IN("@kcli", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                _par(1) = GetPar__IN("@kazi", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                _par(2) = GetPar__IN("@dal", _prenotazioniDAL, SqlDbType.SmallDateTime, 0)
                _par(3) = GetPar__IN("@al", _prenotazioniAL, SqlDbType.SmallDateTime, 0)
                If _rb_prenotazioni.Checked Then
                    _par(4) = GetPar__IN("@tipoStampa", 1, SqlDbType.Int, 0)
                Else
                    _par(4) = GetPar__IN("@tipoStampa", 2, SqlDbType.Int, 0)
                End If

                If _rdbMappaCorrente.Checked Then
                    _par(5) = GetPar__IN("@filtro", 1, SqlDbType.Int, 0)
                ElseIf _rdbSoloTavoloSelezionato.Checked Then
                    _par(5) = GetPar__IN("@filtro", 2, SqlDbType.Int, 0)
                Else
                    _par(5) = GetPar__IN("@filtro", 3, SqlDbType.Int, 0)
                End If
                ' A missing table number on the stored button is replaced with an empty string
                ' before it is sent as @tavolo.
                If IsNothing(_pulsante.label2) Then _pulsante.label2 = ""
                _par(6) = GetPar__IN("@tavolo", _pulsante.label2, SqlDbType.NVarChar, 50)
                _par(7) = GetPar__IN("@mappa", _numeroGruppo, SqlDbType.TinyInt, 0)
                FillDataTableBySPInTransazione(conn, Nothing, "SP_MAP_STAMPE", _par, _DT)

            Catch Err As Exception
                Dim _errore As Integer = GestioneErrori.TraceErr(Err, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
                VisualizzazioneMessaggi.MSG_ERR(_errore, True)
            Finally
                DestroyConnection(conn)
            End Try
        End Using
Uscita:
        Return _DT
    End Function


    ''' <summary>
    ''' Refills the printer combo with an empty first item followed by every installed printer, and
    ''' clears the current choice. Keeping the empty item selected sends the print through the
    ''' report branch. Errors are traced and rethrown to the caller.
    ''' </summary>
    Private Sub caricaListaStampantiInstallate()
        Try
            Dim iCount As Integer
            _cmbStampantiDiSistema.Text = ""
            _cmbStampantiDiSistema.Items.Clear()
            _cmbStampantiDiSistema.Items.Add("")
            For iCount = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
                _cmbStampantiDiSistema.Items.Add(System.Drawing.Printing.PrinterSettings.InstalledPrinters.Item(iCount).ToString)
            Next iCount
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The printer combo shows only when the bookings option is off, and its list is reloaded each
    ''' time it becomes visible, so any earlier choice is cleared.
    ''' </summary>
    Private Sub _rb_prenotazioni_CheckedChanged(sender As Object, e As EventArgs) Handles _rb_prenotazioni.CheckedChanged
        Try
            _cmbStampantiDiSistema.Visible = Not _rb_prenotazioni.Checked
            If _cmbStampantiDiSistema.Visible Then caricaListaStampantiInstallate()
        Catch Err As Exception
            Dim _errore As Integer = ElriTor.GestioneErrori.TraceErr(Err, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", _VG_errMode)
            VisualizzazioneMessaggi.MSG_ERR(_errore, True)
        End Try
    End Sub
#End Region
End Class
