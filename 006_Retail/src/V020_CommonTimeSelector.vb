' A Windows Forms dialog that lets the user pick an hour from 0 to 23 and a minute of 0, 15, 30 or
' 45, then hands both back to the form that opened it. The selection lives in _ore and _minuti.
' Each click handler changes them and then calls AGGIORNA, which recolours the hour buttons,
' recolours the minute pictures and rewrites the label, in that order. Confirm picks how to write
' the values back from the caller's runtime type name and then closes, while Cancel only closes.
' Every method catches its own exceptions and reports them through MSG_ERR instead of passing them
' to the caller.
Imports ElriTor
Imports LibreriaRegistratori
Imports ElriTor.GestioneErrori
Imports ElriTor.GestioneMemoria
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneCassette
Imports ElriTor.GestioneIntestazione
Imports ElriTor.GestionePCmedia
Imports ElriTor.GestioneASPORTO
Imports ElriTor.GestioneOrdiniSOSPESI
Imports LibreriaRegistratori.MODELLORT
Imports ElriTor.GestioneArticoli
Imports ElriTor.GestioneTOUCHscreenFile
Imports ElriTor.GestioneIncassoSpesa
Imports ElriTor.GestioneEFT

Public Class V020_CommonTimeSelector


#Region "Variabili"

	Private Const NOMEFORM As String = "V020_CommonTimeSelector"
	Private Const MSGPREFX As String = "XXXX"

	''' <summary>
	''' The resize helper is built in the constructor for a 366x428 design on a 1024x768 reference
	''' screen. It is disposed and cleared in FormClosed.
	''' </summary>
	Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing
	Private _contenitoreMDI As Form = Nothing
	''' <summary>
	''' The opening form, kept as Object. At confirm, its runtime type name decides whether and how
	''' the chosen time is written back.
	''' </summary>
	Private _chiamante As Object = Nothing
	''' <summary>
	''' These offsets are added to the title height and border width passed to the resize helper.
	''' The constructor forces them to 0 when there is no MDI container.
	''' </summary>
	Private _offsetMDIX As Decimal = Nothing
	Private _offsetMDIY As Decimal = Nothing
	''' <summary>
	''' The selected hour. Only the values 0 to 23 match an hour button; any other value still shows
	''' in the label but highlights no button.
	''' </summary>
	Private _ore As Byte = Nothing
	''' <summary>
	''' The selected minute. Only 0, 15, 30 and 45 match a minute picture; any other value leaves
	''' all four blue but still appears, two-digit, in the label.
	''' </summary>
	Private _minuti As Byte = Nothing

#End Region


#Region " Costruttore "

	''' <summary>
	''' The caller supplies the starting hour and minute. Steps run in order: designer setup,
	''' storing the fields, size and MDI parent, the resize helper, the texts, and finally the
	''' initial time with a repaint. An exception at any step is reported rather than thrown, so
	''' construction still returns a form.
	''' </summary>
	Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, _
				   ByVal offsetMDIY As Decimal, ByVal ore As Byte, ByVal minuti As Byte)

		Try

			' This call is required by the Windows Form Designer.
			InitializeComponent()

			'INSERIRE QUI IL CODICE DI INIZIALIZZAZIONE DOPO LA CHIAMATA A InitializeComponent

			Me._chiamante = chiamante
			Me._contenitoreMDI = contenitoreMDI
			Me._offsetMDIX = offsetMDIX
			Me._offsetMDIY = offsetMDIY

			With Me
				.Width = 366
				.Height = 428
				' Keeps the current font family and style and only sets the size to 8.25 points.
				.Font = New Font(.Font.FontFamily, 8.25D, .Font.Style)

				.Location = New Point(329, 170)

				' With a container, the form becomes an MDI child and keeps the offsets it was
				' given. Without one, both offsets become 0 so the resize helper sees only the
				' plain title and border metrics.
				If Not IsNothing(._contenitoreMDI) Then
					.MdiParent = ._contenitoreMDI
				Else
					._offsetMDIX = 0
					._offsetMDIY = 0
				End If
			End With

			' This must run after the offsets are final, because it reads them. The last two
			' arguments repeat the Width and Height set above.
			Me._CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + Me._offsetMDIY, _
																   _VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _VG_SCALING_bordoHeightFTW, _
																   _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 366, 428)

			CaricaImmagini()

			CaricaTesti()

			If _VG_errMode = 144 Then
			Else
			End If

			' The time is stored only after all controls exist, and AGGIORNA then paints the
			' starting state. For example, ore=9 and minuti=30 give a red Button9, a red _pcb_30
			' and the label "9:30".
			With Me
				._ore = ore
				._minuti = minuti
			End With

			AGGIORNA()

		Catch ex As Exception

			MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

		End Try

	End Sub

#End Region

#Region " Controlli "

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
				.Text = "   Selezione Orario..."
			End With

		Catch ex As Exception

			MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

		End Try

	End Sub

#End Region

#Region "Form"

	Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

		Try

		Catch ex As Exception

			MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

		End Try

	End Sub

	''' <summary>
	''' Releases the resize helper and clears the reference. A False result from Clean_GC is turned
	''' into an exception carrying ERROR_CLEAR_HM, so it is reported by the same catch as any other
	''' failure.
	''' </summary>
	Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

		Try

			Me._CLSrescaleForm.Dispose()
			Me._CLSrescaleForm = Nothing

			If Not (Clean_GC()) Then
				Throw New Exception(ERROR_CLEAR_HM)
			End If

		Catch ex As Exception

			MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

		End Try

	End Sub

#End Region

#Region "Bottoni"

	''' <summary>
	''' Cancel closes without writing anything back, so the caller keeps whatever values it had
	''' before.
	''' </summary>
	Private Sub _btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAnnulla.Click

		Try

			Me.Close()

		Catch ex As Exception

			MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

		End Try

	End Sub

#End Region

	''' <summary>
	''' The single refresh point, called after every change of _ore or _minuti. ColoriOre must run
	''' before VisualizzaOrario only for colour; the label text itself comes from the fields alone.
	''' </summary>
	Private Sub AGGIORNA()

		Try

			ColoriOre(_ore)
			ColoriMinuti(_minuti)
			VisualizzaOrario()

		Catch ex As Exception

			MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

		End Try

	End Sub

	''' <summary>
	''' First resets all 24 buttons to a symmetric blue gradient: black at 0, brightening to a peak
	''' at 12, then darkening back toward 23. Pairs such as Button1 and Button23 share (0,0,42), and
	''' Button6 and Button18 are both pure blue. Then the selected button turns red.
	''' </summary>
	Private Sub ColoriOre(ByVal oraSelezionata As Byte)

		Try

			With Me

				.Button0.BackColor = Color.FromArgb(255, 0, 0, 0)
				.Button0.ForeColor = Color.White
				.Button1.BackColor = Color.FromArgb(255, 0, 0, 42)
				.Button1.ForeColor = Color.White
				.Button2.BackColor = Color.FromArgb(255, 0, 0, 84)
				.Button2.ForeColor = Color.White
				.Button3.BackColor = Color.FromArgb(255, 0, 0, 126)
				.Button3.ForeColor = Color.White
				.Button4.BackColor = Color.FromArgb(255, 0, 0, 168)
				.Button4.ForeColor = Color.White
				.Button5.BackColor = Color.FromArgb(255, 0, 0, 210)
				.Button5.ForeColor = Color.White

				.Button6.BackColor = Color.FromArgb(255, 0, 0, 255)
				.Button6.ForeColor = Color.White
				.Button7.BackColor = Color.FromArgb(255, 0, 42, 255)
				.Button7.ForeColor = Color.White
				.Button8.BackColor = Color.FromArgb(255, 0, 84, 255)
				.Button8.ForeColor = Color.White
				.Button9.BackColor = Color.FromArgb(255, 0, 126, 255)
				.Button9.ForeColor = Color.White
				.Button10.BackColor = Color.FromArgb(255, 0, 168, 255)
				.Button10.ForeColor = Color.White
				.Button11.BackColor = Color.FromArgb(255, 0, 210, 255)
				.Button11.ForeColor = Color.White
				' Button12 is the brightest shade at (0,220,255), just above the (0,210,255)
				' shared by Button11 and Button13.
				.Button12.BackColor = Color.FromArgb(255, 0, 220, 255)
				.Button12.ForeColor = Color.White

				.Button13.BackColor = Color.FromArgb(255, 0, 210, 255)
				.Button13.ForeColor = Color.White
				.Button14.BackColor = Color.FromArgb(255, 0, 168, 255)
				.Button14.ForeColor = Color.White
				.Button15.BackColor = Color.FromArgb(255, 0, 126, 255)
				.Button15.ForeColor = Color.White
				.Button16.BackColor = Color.FromArgb(255, 0, 84, 255)
				.Button16.ForeColor = Color.White
				.Button17.BackColor = Color.FromArgb(255, 0, 42, 255)
				.Button17.ForeColor = Color.White
				.Button18.BackColor = Color.FromArgb(255, 0, 0, 255)
				.Button18.ForeColor = Color.White
				.Button19.BackColor = Color.FromArgb(255, 0, 0, 210)
				.Button19.ForeColor = Color.White

				.Button20.BackColor = Color.FromArgb(255, 0, 0, 168)
				.Button20.ForeColor = Color.White
				.Button21.BackColor = Color.FromArgb(255, 0, 0, 126)
				.Button21.ForeColor = Color.White
				.Button22.BackColor = Color.FromArgb(255, 0, 0, 84)
				.Button22.ForeColor = Color.White
				.Button23.BackColor = Color.FromArgb(255, 0, 0, 42)
				.Button23.ForeColor = Color.White

				' The label takes the selected button's gradient colour before that button is
				' overwritten with red, so it shows the hour's base shade. For example, hour 7
				' gives a label of (0,42,255). An hour with no matching case leaves the label
				' colour as it was.
				Select Case oraSelezionata
					Case 0
						._lblOrario.BackColor = .Button0.BackColor

						.Button0.BackColor = Color.Red
						.Button0.ForeColor = Color.White
					Case 1
						._lblOrario.BackColor = .Button1.BackColor

						.Button1.BackColor = Color.Red
						.Button1.ForeColor = Color.White
					Case 2
						._lblOrario.BackColor = .Button2.BackColor

						.Button2.BackColor = Color.Red
						.Button2.ForeColor = Color.White
					Case 3
						._lblOrario.BackColor = .Button3.BackColor

						.Button3.BackColor = Color.Red
						.Button3.ForeColor = Color.White
					Case 4
						._lblOrario.BackColor = .Button4.BackColor

						.Button4.BackColor = Color.Red
						.Button4.ForeColor = Color.White
					Case 5
						._lblOrario.BackColor = .Button5.BackColor

						.Button5.BackColor = Color.Red
						.Button5.ForeColor = Color.White
					Case 6
						._lblOrario.BackColor = .Button6.BackColor

						.Button6.BackColor = Color.Red
						.Button6.ForeColor = Color.White
					Case 7
						._lblOrario.BackColor = .Button7.BackColor

						.Button7.BackColor = Color.Red
						.Button7.ForeColor = Color.White
					Case 8
						._lblOrario.BackColor = .Button8.BackColor

						.Button8.BackColor = Color.Red
						.Button8.ForeColor = Color.White
					Case 9
						._lblOrario.BackColor = .Button9.BackColor

						.Button9.BackColor = Color.Red
						.Button9.ForeColor = Color.White
					Case 10
						._lblOrario.BackColor = .Button10.BackColor

						.Button10.BackColor = Color.Red
						.Button10.ForeColor = Color.White
					Case 11
						._lblOrario.BackColor = .Button11.BackColor

						.Button11.BackColor = Color.Red
						.Button11.ForeColor = Color.White
					Case 12
						._lblOrario.BackColor = .Button12.BackColor

						.Button12.BackColor = Color.Red
						.Button12.ForeColor = Color.White
					Case 13
						._lblOrario.BackColor = .Button13.BackColor

						.Button13.BackColor = Color.Red
						.Button13.ForeColor = Color.White
					Case 14
						._lblOrario.BackColor = .Button14.BackColor

						.Button14.BackColor = Color.Red
						.Button14.ForeColor = Color.White
					Case 15
						._lblOrario.BackColor = .Button15.BackColor

						.Button15.BackColor = Color.Red
						.Button15.ForeColor = Color.White
					Case 16
						._lblOrario.BackColor = .Button16.BackColor

						.Button16.BackColor = Color.Red
						.Button16.ForeColor = Color.White
					Case 17
						._lblOrario.BackColor = .Button17.BackColor

						.Button17.BackColor = Color.Red
						.Button17.ForeColor = Color.White
					Case 18
						._lblOrario.BackColor = .Button18.BackColor

						.Button18.BackColor = Color.Red
						.Button18.ForeColor = Color.White
					Case 19
						._lblOrario.BackColor = .Button19.BackColor

						.Button19.BackColor = Color.Red
						.Button19.ForeColor = Color.White
					Case 20
						._lblOrario.BackColor = .Button20.BackColor

						.Button20.BackColor = Color.Red
						.Button20.ForeColor = Color.White
					Case 21
						._lblOrario.BackColor = .Button21.BackColor

						.Button21.BackColor = Color.Red
						.Button21.ForeColor = Color.White
					Case 22
						._lblOrario.BackColor = .Button22.BackColor

						.Button22.BackColor = Color.Red
						.Button22.ForeColor = Color.White
					Case 23
						._lblOrario.BackColor = .Button23.BackColor

						.Button23.BackColor = Color.Red
						.Button23.ForeColor = Color.White
				End Select

			End With

		Catch ex As Exception

			MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

		End Try

	End Sub

	''' <summary>
	''' Receives the Byte _minuti widened to Integer. All four pictures go back to blue first, so
	''' only the one that exactly matches the minute ends up red.
	''' </summary>
	Private Sub ColoriMinuti(ByVal minutiSelezionati As Integer)

		Try

			With Me
				._pcb_00.BackColor = Color.Blue
				._pcb_15.BackColor = Color.Blue
				._pcb_30.BackColor = Color.Blue
				._pcb_45.BackColor = Color.Blue

				Select Case minutiSelezionati
					Case 0
						._pcb_00.BackColor = Color.Red
					Case 15
						._pcb_15.BackColor = Color.Red
					Case 30
						._pcb_30.BackColor = Color.Red
					Case 45
						._pcb_45.BackColor = Color.Red
				End Select
			End With

		Catch ex As Exception

			MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

		End Try

	End Sub

	Private Sub VisualizzaOrario()

		Try
			' The hour is not padded but the minutes always have two digits: ore=7 and minuti=5
			' give "7:05", and 0 and 0 give "0:00".
			Me._lblOrario.Text = Me._ore.ToString & ":" & Format(Me._minuti, "00")

		Catch ex As Exception

			MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

		End Try

	End Sub

	''' <summary>
	''' Each minute picture draws a white, anti-aliased circle outline inset 3 pixels on every side.
	''' For a 40-pixel-wide box the circle starts at x=3 and is 40-1-6=33 wide. The zero-minute
	''' picture draws only the outline.
	''' </summary>
	Private Sub _pcb_00_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _pcb_00.Paint

		Try

			e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

			Dim sbordo As Integer = 3

			Dim drawRect As New Rectangle(0 + sbordo, 0 + sbordo, _pcb_00.Width - 1 - sbordo * 2, _pcb_00.Height - 1 - sbordo * 2)
			Dim drawCircolo As New RectangleF(0 + sbordo, 0 + sbordo, _pcb_00.Width - 1 - sbordo * 2, _pcb_00.Height - 1 - sbordo * 2)

			Using penna As New Pen(Color.White, 2)
				e.Graphics.DrawEllipse(penna, drawCircolo)
			End Using

		Catch ex As Exception

			MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

		End Try

	End Sub

	''' <summary>
	''' Same circle as _pcb_00, plus a filled sector drawn on top of the outline.
	''' </summary>
	Private Sub _pcb_15_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _pcb_15.Paint

		Try

			e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

			Dim sbordo As Integer = 3

			Dim drawRect As New Rectangle(0 + sbordo, 0 + sbordo, _pcb_15.Width - 1 - sbordo * 2, _pcb_15.Height - 1 - sbordo * 2)
			Dim drawCircolo As New RectangleF(0 + sbordo, 0 + sbordo, _pcb_15.Width - 1 - sbordo * 2, _pcb_15.Height - 1 - sbordo * 2)

			Using penna As New Pen(Color.White, 2)
				e.Graphics.DrawEllipse(penna, drawCircolo)
			End Using
			' GDI+ measures angles clockwise from the positive x axis, so 270 degrees is twelve
			' o'clock. A 90-degree sweep fills to three o'clock, the quarter of a clock face for
			' 15 minutes.
			e.Graphics.FillPie(Brushes.White, drawRect, 270, 90)

		Catch ex As Exception

			MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

		End Try

	End Sub

	Private Sub _pcb_30_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _pcb_30.Paint

		Try

			e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

			Dim sbordo As Integer = 3

			Dim drawRect As New Rectangle(0 + sbordo, 0 + sbordo, _pcb_30.Width - 1 - sbordo * 2, _pcb_30.Height - 1 - sbordo * 2)
			Dim drawCircolo As New RectangleF(0 + sbordo, 0 + sbordo, _pcb_30.Width - 1 - sbordo * 2, _pcb_30.Height - 1 - sbordo * 2)

			Using penna As New Pen(Color.White, 2)
				e.Graphics.DrawEllipse(penna, drawCircolo)
			End Using
			' A 180-degree sweep from twelve o'clock fills the right half of the circle, down to
			' six o'clock, for 30 minutes.
			e.Graphics.FillPie(Brushes.White, drawRect, 270, 180)

		Catch ex As Exception

			MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

		End Try

	End Sub

	Private Sub _pcb_45_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _pcb_45.Paint

		Try

			e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

			Dim sbordo As Integer = 3

			Dim drawRect As New Rectangle(0 + sbordo, 0 + sbordo, _pcb_45.Width - 1 - sbordo * 2, _pcb_45.Height - 1 - sbordo * 2)
			Dim drawCircolo As New RectangleF(0 + sbordo, 0 + sbordo, _pcb_45.Width - 1 - sbordo * 2, _pcb_45.Height - 1 - sbordo * 2)

			Using penna As New Pen(Color.White, 2)
				e.Graphics.DrawEllipse(penna, drawCircolo)
			End Using
			' A 270-degree sweep from twelve o'clock fills three quarters of the circle, round to
			' nine o'clock, for 45 minutes.
			e.Graphics.FillPie(Brushes.White, drawRect, 270, 270)

		Catch ex As Exception

			MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

		End Try

	End Sub

	''' <summary>
	''' The minute comes from the sender's control Name, and the hour is left unchanged. A name that
	''' matches no case leaves _minuti unchanged, so renaming a picture box silently breaks its
	''' mapping.
	''' </summary>
	Private Sub Minuti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pcb_00.Click, _pcb_15.Click, _pcb_30.Click, _pcb_45.Click

		Try

			Select Case CType(sender, Control).Name
				Case "_pcb_00"
					_minuti = 0
				Case "_pcb_15"
					_minuti = 15
				Case "_pcb_30"
					_minuti = 30
				Case "_pcb_45"
					_minuti = 45
			End Select
			AGGIORNA()

		Catch ex As Exception

			MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

		End Try

	End Sub

	Private Sub Ore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button0.Click, Button1.Click, Button2.Click, Button3.Click, Button4.Click, Button5.Click, _
																						Button6.Click, Button7.Click, Button8.Click, Button9.Click, Button10.Click, Button11.Click, _
																						Button12.Click, Button13.Click, Button14.Click, Button15.Click, Button16.Click, Button17.Click, _
																						Button18.Click, Button19.Click, Button20.Click, Button21.Click, Button22.Click, Button23.Click

		Try
			' Mid is 1-based and "Button" is six characters long, so the text from character 7 is
			' the hour; for example, "Button17" gives 17. This depends on the designer names
			' staying in the form ButtonN. Picking an hour always resets the minutes to 0.
			Me._ore = CInt(Mid(CType(sender, Control).Name, 7))
			Me._minuti = 0
			AGGIORNA()

		Catch ex As Exception

			MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

		End Try

	End Sub

	''' <summary>
	''' The sun picture is a shortcut that jumps straight to 12:00.
	''' </summary>
	Private Sub _pcbSole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pcbSole.Click

		Try
			_ore = 12
			_minuti = 0
			AGGIORNA()

		Catch ex As Exception

			MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

		End Try

	End Sub

	''' <summary>
	''' The moon picture is a shortcut that jumps straight to 0:00.
	''' </summary>
	Private Sub _pcbLuna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pcbLuna.Click

		Try
			_ore = 0
			_minuti = 0
			AGGIORNA()

		Catch ex As Exception

			MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

		End Try

	End Sub


	''' <summary>
	''' The full type name, including the "Retail." namespace, is compared as a string. The first
	''' two caller types receive ORE and MINUTI as properties, and the third receives them through a
	''' method call. A caller of any other type gets nothing back, but the dialog still closes. If
	''' _chiamante is Nothing, GetType throws before Close runs, so the error is reported and the
	''' form stays open.
	''' </summary>
	Private Sub _btnConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnConferma.Click

		Try

			Select Case Me._chiamante.GetType.ToString
				Case "Retail.A183_MapTouch_Prenotazioni"
					CType(Me._chiamante, A183_MapTouch_Prenotazioni).ORE = _ore
					CType(Me._chiamante, A183_MapTouch_Prenotazioni).MINUTI = _minuti

				Case "Retail.A184_GestioneAsporto"
					CType(Me._chiamante, A184_GestioneAsporto).ORE = _ore
					CType(Me._chiamante, A184_GestioneAsporto).MINUTI = _minuti

				Case "Retail.P050_SpiaggiaStampe"
					CType(Me._chiamante, P050_SpiaggiaStampe).RiceviOraDaRemoto(_ore, _minuti)

			End Select
			Me.Close()

		Catch ex As Exception

			MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

		End Try

	End Sub

End Class
