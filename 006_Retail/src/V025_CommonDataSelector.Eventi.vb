' Implements a modal-style date picker form: the user picks a day, month and year from banks of
' buttons, or steps the date by one day, jumps to today, or shifts the visible four-year window,
' and each action replaces the shared VALORE date while keeping its time of day. The constructor
' must run first: it builds the controls, docks the form in an optional MDI container, scales it,
' seeds the year window around the starting date and sets VALORE. AggiornaMese and AggiornaAnno
' repaint the month and year buttons so the ones matching VALORE stand out. On confirm, the chosen
' date is handed back to the caller, selected by its runtime type name. Every handler reports
' exceptions through MSG_ERR instead of letting them escape the event.
Imports ElriTor
Imports ElriTor.GestioneErrori
Imports ElriTor.Libreria_Impostazioni

Partial Public Class V025_CommonDataSelector
	Inherits System.Windows.Forms.Form

#Region " Controlli mie"
#End Region

#Region " Variabili Private "
	''' <summary>
	''' Horizontal and vertical offsets added to the rescaler's border width and title height;
	''' forced to 0 by the constructor when no MDI container is given.
	''' </summary>
	Private _offsetMDIX As Decimal = 0
	Private _offsetMDIY As Decimal = 0
	''' <summary>
	''' Starts at the current date and time until the constructor assigns the caller's starting
	''' date.
	''' </summary>
	Private _valore As DateTime = Now
#End Region

#Region " Form controls event handlers and utilities "

	''' <summary>
	''' Resets all twelve month buttons to the plain style, then gives only the one whose position
	''' equals VALORE.Month the pink background, red text and 1-pixel border, so exactly one month
	''' is highlighted.
	''' </summary>
	Private Sub AggiornaMese()
		Try
			' verifica effettiva
			If IsNothing(Me.VALORE) Then Return
			' colori
			Dim coloreSfondo As Color = Color.White
			Dim coloreCarattere As Color = Color.Black
			Dim coloreSfondoSelezionato As Color = Color.LightPink
			Dim coloreCarattereSelezionato As Color = Color.Red
			Dim bordoNormale As Integer = 0
			Dim bordoSelezionato As Integer = 1
			Me._btnMese1.BackColor = coloreSfondo : Me._btnMese1.ForeColor = coloreCarattere : Me._btnMese1.FlatAppearance.BorderSize = bordoNormale
			Me._btnMese2.BackColor = coloreSfondo : Me._btnMese2.ForeColor = coloreCarattere : Me._btnMese2.FlatAppearance.BorderSize = bordoNormale
			Me._btnMese3.BackColor = coloreSfondo : Me._btnMese3.ForeColor = coloreCarattere : Me._btnMese3.FlatAppearance.BorderSize = bordoNormale
			Me._btnMese4.BackColor = coloreSfondo : Me._btnMese4.ForeColor = coloreCarattere : Me._btnMese4.FlatAppearance.BorderSize = bordoNormale
			Me._btnMese5.BackColor = coloreSfondo : Me._btnMese5.ForeColor = coloreCarattere : Me._btnMese5.FlatAppearance.BorderSize = bordoNormale
			Me._btnMese6.BackColor = coloreSfondo : Me._btnMese6.ForeColor = coloreCarattere : Me._btnMese6.FlatAppearance.BorderSize = bordoNormale
			Me._btnMese7.BackColor = coloreSfondo : Me._btnMese7.ForeColor = coloreCarattere : Me._btnMese7.FlatAppearance.BorderSize = bordoNormale
			Me._btnMese8.BackColor = coloreSfondo : Me._btnMese8.ForeColor = coloreCarattere : Me._btnMese8.FlatAppearance.BorderSize = bordoNormale
			Me._btnMese9.BackColor = coloreSfondo : Me._btnMese9.ForeColor = coloreCarattere : Me._btnMese9.FlatAppearance.BorderSize = bordoNormale
			Me._btnMese10.BackColor = coloreSfondo : Me._btnMese10.ForeColor = coloreCarattere : Me._btnMese10.FlatAppearance.BorderSize = bordoNormale
			Me._btnMese11.BackColor = coloreSfondo : Me._btnMese11.ForeColor = coloreCarattere : Me._btnMese11.FlatAppearance.BorderSize = bordoNormale
			Me._btnMese12.BackColor = coloreSfondo : Me._btnMese12.ForeColor = coloreCarattere : Me._btnMese12.FlatAppearance.BorderSize = bordoNormale
			' Month buttons are matched by position, not by text: e.g. a VALORE in March
			' highlights _btnMese3 regardless of its caption.
			Select Case Me.VALORE.Month
				Case 1 : Me._btnMese1.BackColor = coloreSfondoSelezionato : Me._btnMese1.ForeColor = coloreCarattereSelezionato : Me._btnMese1.FlatAppearance.BorderSize = bordoSelezionato
				Case 2 : Me._btnMese2.BackColor = coloreSfondoSelezionato : Me._btnMese2.ForeColor = coloreCarattereSelezionato : Me._btnMese2.FlatAppearance.BorderSize = bordoSelezionato
				Case 3 : Me._btnMese3.BackColor = coloreSfondoSelezionato : Me._btnMese3.ForeColor = coloreCarattereSelezionato : Me._btnMese3.FlatAppearance.BorderSize = bordoSelezionato
				Case 4 : Me._btnMese4.BackColor = coloreSfondoSelezionato : Me._btnMese4.ForeColor = coloreCarattereSelezionato : Me._btnMese4.FlatAppearance.BorderSize = bordoSelezionato
				Case 5 : Me._btnMese5.BackColor = coloreSfondoSelezionato : Me._btnMese5.ForeColor = coloreCarattereSelezionato : Me._btnMese5.FlatAppearance.BorderSize = bordoSelezionato
				Case 6 : Me._btnMese6.BackColor = coloreSfondoSelezionato : Me._btnMese6.ForeColor = coloreCarattereSelezionato : Me._btnMese6.FlatAppearance.BorderSize = bordoSelezionato
				Case 7 : Me._btnMese7.BackColor = coloreSfondoSelezionato : Me._btnMese7.ForeColor = coloreCarattereSelezionato : Me._btnMese7.FlatAppearance.BorderSize = bordoSelezionato
				Case 8 : Me._btnMese8.BackColor = coloreSfondoSelezionato : Me._btnMese8.ForeColor = coloreCarattereSelezionato : Me._btnMese8.FlatAppearance.BorderSize = bordoSelezionato
				Case 9 : Me._btnMese9.BackColor = coloreSfondoSelezionato : Me._btnMese9.ForeColor = coloreCarattereSelezionato : Me._btnMese9.FlatAppearance.BorderSize = bordoSelezionato
				Case 10 : Me._btnMese10.BackColor = coloreSfondoSelezionato : Me._btnMese10.ForeColor = coloreCarattereSelezionato : Me._btnMese10.FlatAppearance.BorderSize = bordoSelezionato
				Case 11 : Me._btnMese11.BackColor = coloreSfondoSelezionato : Me._btnMese11.ForeColor = coloreCarattereSelezionato : Me._btnMese11.FlatAppearance.BorderSize = bordoSelezionato
				Case 12 : Me._btnMese12.BackColor = coloreSfondoSelezionato : Me._btnMese12.ForeColor = coloreCarattereSelezionato : Me._btnMese12.FlatAppearance.BorderSize = bordoSelezionato
			End Select
		Catch ex As Exception
			VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub
	''' <summary>
	''' Highlights the year button whose caption equals VALORE's year; when the year lies outside
	''' the four shown (for example after scrolling the window away), all four stay plain.
	''' </summary>
	Private Sub AggiornaAnno()
		Try
			' verifica effettiva
			If IsNothing(Me.VALORE) Then Return
			' colori
			Dim coloreSfondo As Color = Color.White
			Dim coloreCarattere As Color = Color.Black
			Dim coloreSfondoSelezionato As Color = Color.LightPink
			Dim coloreCarattereSelezionato As Color = Color.Red
			Dim bordoNormale As Integer = 0
			Dim bordoSelezionato As Integer = 1
			Me._btnAnno1.BackColor = coloreSfondo : Me._btnAnno1.ForeColor = coloreCarattere : Me._btnAnno1.FlatAppearance.BorderSize = bordoNormale
			Me._btnAnno2.BackColor = coloreSfondo : Me._btnAnno2.ForeColor = coloreCarattere : Me._btnAnno2.FlatAppearance.BorderSize = bordoNormale
			Me._btnAnno3.BackColor = coloreSfondo : Me._btnAnno3.ForeColor = coloreCarattere : Me._btnAnno3.FlatAppearance.BorderSize = bordoNormale
			Me._btnAnno4.BackColor = coloreSfondo : Me._btnAnno4.ForeColor = coloreCarattere : Me._btnAnno4.FlatAppearance.BorderSize = bordoNormale
			' Comparison is on text, so it only works because the year buttons hold plain numeric
			' captions such as "2024".
			If Me._btnAnno1.Text = Me.VALORE.Year.ToString Then
				Me._btnAnno1.BackColor = coloreSfondoSelezionato : Me._btnAnno1.ForeColor = coloreCarattereSelezionato : Me._btnAnno1.FlatAppearance.BorderSize = bordoSelezionato
			ElseIf Me._btnAnno2.Text = Me.VALORE.Year.ToString Then
				Me._btnAnno2.BackColor = coloreSfondoSelezionato : Me._btnAnno2.ForeColor = coloreCarattereSelezionato : Me._btnAnno2.FlatAppearance.BorderSize = bordoSelezionato
			ElseIf Me._btnAnno3.Text = Me.VALORE.Year.ToString Then
				Me._btnAnno3.BackColor = coloreSfondoSelezionato : Me._btnAnno3.ForeColor = coloreCarattereSelezionato : Me._btnAnno3.FlatAppearance.BorderSize = bordoSelezionato
			ElseIf Me._btnAnno4.Text = Me.VALORE.Year.ToString Then
				Me._btnAnno4.BackColor = coloreSfondoSelezionato : Me._btnAnno4.ForeColor = coloreCarattereSelezionato : Me._btnAnno4.FlatAppearance.BorderSize = bordoSelezionato
			End If
		Catch ex As Exception
			VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub

#End Region

#Region " Costructor "

	''' <summary>Costruttore con dimensioni custom</summary>
	Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByRef dataIniziale As DateTime)
		' Builds the form and fixes its size at 512x378 before the rescaler is created, because
		' the rescaler is given that same size as its design dimensions.
		MyBase.New()
		Try
			' Must come before any assignment below, since it creates the controls the later lines
			' touch.
			Me.InitializeComponent()
			Me._chiamante = chiamante
			Me._contenitoreMDI = contenitoreMDI
			Me._offsetMDIX = offsetMDIX
			Me._offsetMDIY = offsetMDIY
			With Me
				' inserisce il controllo nella finestra MDI
				.Width = 512
				.Height = 378
				.Font = New Font(.Font.FontFamily, 8.25, .Font.Style)
				.Location = New Point(256, 195)
				' With a container the form becomes an MDI child; without one the offsets are
				' zeroed so a standalone form is scaled without the MDI shift.
				If Not IsNothing(._contenitoreMDI) Then
					.MdiParent = ._contenitoreMDI
				Else
					._offsetMDIX = 0
					._offsetMDIY = 0
				End If
			End With
			' inizializza pagina
			' dimensiona la form in modo che rispetti il documento di origine: DEVO FARLA SOLO SULLA FORM GENITORE E NON SUI CONTROLLI USER
			Me._CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 512, 378)
			' imposta la grafica
			CaricaImmagini()
			' popola i testi
			CaricaTesti()
			' caricamento opzioni da variabili globali
			If _VG_errMode = 144 Then
			End If
			' Seeds the year window one year before to two after the starting date: e.g. 2024
			' gives 2023, 2024, 2025, 2026; the Integer results are converted to button text
			' implicitly.
			With Me
				._btnAnno1.Text = dataIniziale.Year - 1
				._btnAnno2.Text = dataIniziale.Year - 0
				._btnAnno3.Text = dataIniziale.Year + 1
				._btnAnno4.Text = dataIniziale.Year + 2
				' The starting date becomes the shared value every handler below reads and
				' replaces.
				.VALORE = dataIniziale
				' Calling the tick handler directly fills the "today" button at once instead of
				' leaving it empty until the timer first fires.
				._timAggiornaDataAttuale_Tick(Nothing, Nothing)
			End With
		Catch ex As Exception
			VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub

	Private Sub CaricaImmagini()
		Try
			With Me
			End With
		Catch ex As Exception
			VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub
	Private Sub CaricaTesti()
		Try
			Me.Text = "   Selezione Data..."
		Catch ex As Exception
			VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub

#End Region


#Region " Form control events "

	Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		Try
		Catch ex As Exception
			VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub
	''' <summary>
	''' Releases the rescaler when the form is gone; a False result from the memory cleanup is
	''' turned into an exception so it reaches the same error reporting.
	''' </summary>
	Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		Try
			' CLEAR AUTOCONTENUTI
			Me._CLSrescaleForm.Dispose() : Me._CLSrescaleForm = Nothing
			' FUNZIONALITA' DI BASE
			If Not GestioneMemoria.Clean_GC() Then Throw New Exception(ERROR_CLEAR_HM)
		Catch ex As Exception
			VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub

	''' <summary>
	''' Closes without passing any date back to the caller.
	''' </summary>
	Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
		Try
			Me.Close()
		Catch ex As Exception
			VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub

#End Region

#Region " Form controls event handlers"

	''' <summary>
	''' Shared handler for all 42 day buttons: the clicked button's caption supplies the day, while
	''' year, month and time come from VALORE.
	''' </summary>
	Private Sub GiornoCambiatoDaUtente(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
		_btn1.Click, _btn2.Click, _btn3.Click, _btn4.Click, _btn5.Click, _btn6.Click, _btn7.Click, _btn8.Click, _btn9.Click, _
		_btn10.Click, _btn11.Click, _btn12.Click, _btn13.Click, _btn14.Click, _btn15.Click, _btn16.Click, _btn17.Click, _btn18.Click, _btn19.Click, _
		_btn20.Click, _btn21.Click, _btn22.Click, _btn23.Click, _btn24.Click, _btn25.Click, _btn26.Click, _btn27.Click, _btn28.Click, _btn29.Click, _
		_btn30.Click, _btn31.Click, _btn32.Click, _btn33.Click, _btn34.Click, _btn35.Click, _btn36.Click, _btn37.Click, _btn38.Click, _btn39.Click, _
		_btn40.Click, _btn41.Click, _btn42.Click
		Try
			If IsNothing(Me.VALORE) Then Return
			With Me.VALORE
				' Example: VALORE 15 March 2024 10:30:00 and button "31" give 31 March 2024
				' 10:30:00; milliseconds are not carried over. An empty caption or a day the month
				' lacks (31 in April) throws, the error is shown and VALORE stays as it was.
				Me.VALORE = New DateTime(.Year, .Month, Int32.Parse(DirectCast(sender, Control).Text), .Hour, .Minute, .Second)
			End With
		Catch ex As Exception
			VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub
	''' <summary>
	''' Shared handler for the twelve month buttons; the month number is taken from the control
	''' name, not its caption.
	''' </summary>
	Private Sub MeseCambiatoDaUtente(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnMese1.Click, _btnMese2.Click, _btnMese3.Click, _btnMese4.Click, _btnMese5.Click, _btnMese6.Click, _btnMese7.Click, _btnMese8.Click, _btnMese9.Click, _btnMese10.Click, _btnMese11.Click, _btnMese12.Click
		Try
			If IsNothing(Me.VALORE) Then Return
			Dim dataLong As New DateTime
			With Me.VALORE
				' aggiunto per fwdbz3902: controllo data compatibile e reimposto
				Try
					' Mid from position 9 skips the eight characters of "_btnMese", so
					' "_btnMese11" yields "11", i.e. November.
					dataLong = New DateTime(.Year, CInt(Mid(DirectCast(sender, Control).Name, 9)), .Day, .Hour, .Minute, .Second)
				Catch exx As Exception
					' la conversione non è andata a buon fine: probabilmente è il 31 giugno --> lo azzero su 1 e vado
					dataLong = New DateTime(.Year, CInt(Mid(DirectCast(sender, Control).Name, 9)), 1, .Hour, .Minute, .Second)
				End Try
			End With
			' Assigned only after the inner try has produced a valid date, so VALORE is never left
			' half-updated.
			Me.VALORE = dataLong
		Catch ex As Exception
			VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub
	''' <summary>
	''' Shared handler for the four year buttons; the year comes from the clicked button's caption.
	''' </summary>
	Private Sub AnnoCambiatoDaUtente(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnAnno1.Click, _btnAnno2.Click, _btnAnno3.Click, _btnAnno4.Click
		Try
			If IsNothing(Me.VALORE) Then Return
			Dim dataLong As New DateTime
			With Me.VALORE
				' aggiunto per fwdbz3902: controllo data compatibile e reimposto
				Try
					' The caption is converted with CInt, so it must stay numeric; the month, day
					' and time of VALORE are kept.
					dataLong = New DateTime(CInt(DirectCast(sender, Control).Text), .Month, .Day, .Hour, .Minute, .Second)
				Catch exx As Exception
					' la conversione non è andata a buon fine: probabilmente è il 29 febbraio --> lo azzero su 1 e vado
					dataLong = New DateTime(CInt(DirectCast(sender, Control).Text), .Month, 1, .Hour, .Minute, .Second)
				End Try
			End With
			Me.VALORE = dataLong
		Catch ex As Exception
			VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub
	''' <summary>
	''' Scrolls the four-year window back by one year and then refreshes the highlight, since the
	''' selected year may have moved to another button or left the window.
	''' </summary>
	Private Sub _btnMenoAnno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnMenoAnno.Click
		Try
			' decremento
			If Int32.Parse(Me._btnAnno1.Text) > 1950 Then
				Me._btnAnno1.Text = Int32.Parse(Me._btnAnno1.Text) - 1
				Me._btnAnno2.Text = Int32.Parse(Me._btnAnno2.Text) - 1
				Me._btnAnno3.Text = Int32.Parse(Me._btnAnno3.Text) - 1
				Me._btnAnno4.Text = Int32.Parse(Me._btnAnno4.Text) - 1
			End If
			' aggiorno
			AggiornaAnno()
		Catch ex As Exception
			VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub
	''' <summary>
	''' Scrolls the four-year window forward by one year, then refreshes the highlight as in the
	''' backward case.
	''' </summary>
	Private Sub _btnPiuAnno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnPiuAnno.Click
		Try
			' incremento
			If Int32.Parse(Me._btnAnno4.Text) < 2050 Then
				Me._btnAnno1.Text = Int32.Parse(Me._btnAnno1.Text) + 1
				Me._btnAnno2.Text = Int32.Parse(Me._btnAnno2.Text) + 1
				Me._btnAnno3.Text = Int32.Parse(Me._btnAnno3.Text) + 1
				Me._btnAnno4.Text = Int32.Parse(Me._btnAnno4.Text) + 1
			End If
			' aggiorno
			AggiornaAnno()
		Catch ex As Exception
			VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub

	''' <summary>
	''' Replaces the whole value, time included, with the current moment.
	''' </summary>
	Private Sub _btnNow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnNow.Click
		Try
			Me.VALORE = Now
		Catch ex As Exception
			VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub
	''' <summary>
	''' AddDays keeps the time and rolls across month and year ends: e.g. 1 March 2024 becomes 29
	''' February 2024.
	''' </summary>
	Private Sub _btnPrecedente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnPrecedente.Click
		Try
			Me.VALORE = Me.VALORE.AddDays(-1)
		Catch ex As Exception
			VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub
	''' <summary>
	''' Same as the previous-day button in the other direction: 31 December 2024 becomes 1 January
	''' 2025.
	''' </summary>
	Private Sub _btnSuccessivo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnSuccessivo.Click
		Try
			Me.VALORE = Me.VALORE.AddDays(+1)
		Catch ex As Exception
			VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub

	''' <summary>
	''' Any of the listed controls, or the form itself, that receives focus hands it straight on to
	''' the confirm button, so the confirm button stays the focused control.
	''' </summary>
	Private Sub FocusOnInvio(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus, _
		_btn1.GotFocus, _btn2.GotFocus, _btn3.GotFocus, _btn4.GotFocus, _btn5.GotFocus, _btn6.GotFocus, _btn7.GotFocus, _btn8.GotFocus, _btn9.GotFocus, _
		_btn10.GotFocus, _btn11.GotFocus, _btn12.GotFocus, _btn13.GotFocus, _btn14.GotFocus, _btn15.GotFocus, _btn16.GotFocus, _btn17.GotFocus, _btn18.GotFocus, _btn19.GotFocus, _
		_btn20.GotFocus, _btn21.GotFocus, _btn22.GotFocus, _btn23.GotFocus, _btn24.GotFocus, _btn25.GotFocus, _btn26.GotFocus, _btn27.GotFocus, _btn28.GotFocus, _btn29.GotFocus, _
		_btn30.GotFocus, _btn31.GotFocus, _btn32.GotFocus, _btn33.GotFocus, _btn34.GotFocus, _btn35.GotFocus, _btn36.GotFocus, _btn37.GotFocus, _btn38.GotFocus, _btn39.GotFocus, _
		_btn40.GotFocus, _btn41.GotFocus, _btn42.GotFocus, _
		_btnMese1.GotFocus, _btnMese2.GotFocus, _btnMese3.GotFocus, _btnMese4.GotFocus, _btnMese5.GotFocus, _btnMese6.GotFocus, _btnMese7.GotFocus, _btnMese8.GotFocus, _btnMese9.GotFocus, _btnMese10.GotFocus, _btnMese11.GotFocus, _btnMese12.GotFocus, _
		_btnAnno1.GotFocus, _btnAnno2.GotFocus, _btnAnno3.GotFocus, _btnAnno4.GotFocus, _
		_btnMenoAnno.GotFocus, _btnPiuAnno.GotFocus, _
		_btnNow.GotFocus, _btnSuccessivo.GotFocus, _btnPrecedente.GotFocus, _
		_bnAnnulla.GotFocus
		Try
			Me._bnConferma.Focus()
		Catch ex As Exception
			VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub

	''' <summary>
	''' Rebuilds the "today" caption from the current clock on each timer tick, so it follows
	''' midnight while the form stays open; the day and month names come from GetNomeGiorno and
	''' GetNomeMese.
	''' </summary>
	Private Sub _timAggiornaDataAttuale_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _timAggiornaDataAttuale.Tick
		Try
			Me._btnNow.Text = "OGGI" & vbCrLf & Me.GetNomeGiorno(Now.DayOfWeek).ToUpper & " " & Now.Day & " " & Me.GetNomeMese(Now.Month).ToUpper & " " & Now.Year
		Catch ex As Exception
			VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub
	''' <summary>
	''' Returns VALORE to the caller by matching the caller's full type name, namespace included;
	''' each known type receives it through its own property or method.
	''' </summary>
	Private Sub _bnConferma_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnConferma.Click
		Try
			' A caller whose type matches none of these cases gets no date, yet the form still
			' closes below.
			Select Case Me._chiamante.GetType.ToString
				Case "Retail.A180_MapTouch" : CType(Me._chiamante, A180_MapTouch).DATA_ATTUALE = Me.VALORE
				Case "Retail.A183_MapTouch_Prenotazioni" : CType(Me._chiamante, A183_MapTouch_Prenotazioni).DATA_PRENOTAZIONE = Me.VALORE
				Case "Retail.A184_GestioneAsporto" : CType(Me._chiamante, A184_GestioneAsporto).DATA_PRENOTAZIONE = Me.VALORE
				Case "Retail.B026_MenuAnagrafica" : CType(Me._chiamante, B026_MenuAnagrafica).ImpostaDataDaRemoto(Me.VALORE)
				Case "Retail.A010_Principale" : CType(Me._chiamante, A010_Principale).Data = Me.VALORE
				Case "Retail.P050_SpiaggiaStampe" : CType(Me._chiamante, P050_SpiaggiaStampe).RiceviDataDaRemoto(Me.VALORE)
			End Select
			' Closing happens only after the date has been handed over; if that hand-over throws,
			' the error is shown and the form stays open.
			Me.Close()
		Catch ex As Exception
			VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub

#End Region


End Class
