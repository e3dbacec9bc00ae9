' Lays out a month view for the date held in VALORE across 42 day buttons, _btn1 to _btn42, with
' offsets that assume seven buttons per week and Monday first. AggiornaGiorno finds which button
' carries day 1 from the weekday of the month's first day. It then walks the buttons in order with
' one running day number, showing those that fall inside the month and hiding the rest. The button
' whose number equals VALORE's day is painted as selected, and every seventh button gets red text.
' The method only reads VALORE and writes button properties, so the grid matches VALORE as it was
' at the last call.
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.Libreria_Impostazioni

Partial Public Class V025_CommonDataSelector
  Inherits System.Windows.Forms.Form


  ''' <summary>
  ''' Rebuilds every day button from VALORE in one pass, so the result depends only on VALORE's
  ''' year, month and day. Forty-two buttons always cover a month: the worst case is a 31-day month
  ''' starting on Sunday, where day 1 sits on _btn7 and day 31 on _btn37.
  ''' </summary>
  Private Sub AggiornaGiorno()
    ' Border widths for the buttons' flat appearance: 1 marks the selected day and 0 leaves every
    ' other button without a border.
    Dim BorderSiz0 As Integer = 0
    Dim BorderSiz1 As Integer = 1

    Try
      ' With no value there is nothing to lay out, so the method returns before touching any
      ' button and the grid keeps whatever the previous call drew.
      If IsNothing(VALORE) = True Then Exit Sub

      ' White background with black text is used for ordinary days, and light pink background with
      ' red text for the selected day.
      Dim GiornoNormale As Color = Color.White
      Dim NormalCllFr As Color = Color.Black
      Dim Selezionato As Color = Color.LightPink
      Dim CllFrGiornoOggi_SELEZIONATO As Color = Color.Red

      ' Only the year and month of VALORE matter for the layout; building the first of that month
      ' gives the weekday that fixes where day 1 lands.
      Dim FirstDayInMonth As DateTime = New DateTime(VALORE.Year, VALORE.Month, 1)
      ' dT is the month's length, from 28 to 31 with leap years handled by the framework, and it
      ' is the upper bound of the visible range.
      Dim dT As Integer = System.DateTime.DaysInMonth(FirstDayInMonth.Year, FirstDayInMonth.Month)
      Dim d1 As Integer = 0

      ' d1 is the day number belonging to _btn1, and button n carries d1 + n - 1, so day 1 lands
      ' on button 2 - d1. Monday maps to 1 and each later weekday shifts one lower, down to -5 for
      ' Sunday, because the first button of each week stands for Monday. Example: a month starting
      ' on Thursday gives d1 = -2, so _btn1 to _btn3 carry -2, -1 and 0 and are hidden, while
      ' _btn4 shows 1.
      Select Case FirstDayInMonth.DayOfWeek
        Case DayOfWeek.Monday : d1 = 1
        Case DayOfWeek.Tuesday : d1 = 0
        Case DayOfWeek.Wednesday : d1 = -1
        Case DayOfWeek.Thursday : d1 = -2
        Case DayOfWeek.Friday : d1 = -3
        Case DayOfWeek.Saturday : d1 = -4
        Case DayOfWeek.Sunday : d1 = -5
      End Select

      ' A button shows its number only when it lies in 1..dT; otherwise its text is blank. IIf
      ' evaluates both branches and returns Object, hence CStr. The And evaluates both
      ' comparisons, which is harmless here.
      _btn1.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      ' Out-of-range cells are also hidden, so leading and trailing cells vanish instead of
      ' showing as empty buttons.
      _btn1.Visible = (d1 > 0 And d1 <= dT)
      ' Selection is decided by the number alone. The buttons carry consecutive distinct numbers
      ' covering 1..dT, and VALORE.Day lies in that range, so exactly one visible button matches.
      ' That button gets the pink background, red text and a 1-pixel border; all others get the
      ' ordinary look.
      _btn1.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn1.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      ' Setting the border back to 0 on non-matching buttons clears a highlight that a previous
      ' call may have left on another day.
      _btn1.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      ' Each following button takes the next number. Because the increment comes before each
      ' button's settings, the order of these blocks fixes the layout, and inserting or reordering
      ' a block shifts every later day.
      d1 += 1
      _btn2.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn2.Visible = (d1 > 0 And d1 <= dT)
      _btn2.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn2.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn2.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn3.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn3.Visible = (d1 > 0 And d1 <= dT)
      _btn3.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn3.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn3.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn4.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn4.Visible = (d1 > 0 And d1 <= dT)
      _btn4.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn4.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn4.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn5.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn5.Visible = (d1 > 0 And d1 <= dT)
      _btn5.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn5.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn5.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn6.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn6.Visible = (d1 > 0 And d1 <= dT)
      _btn6.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn6.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn6.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn7.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn7.Visible = (d1 > 0 And d1 <= dT)
      _btn7.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      ' Both branches of this IIf give red, so _btn7 has red text whether or not it is selected.
      ' The same holds for _btn14, _btn21, _btn28, _btn35 and _btn42, the last cell of each week,
      ' which with a Monday start is the Sunday column.
      _btn7.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, CllFrGiornoOggi_SELEZIONATO)
      _btn7.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      ' _btn8 carries d1 + 7, the same weekday as _btn1 one week later; for a Thursday start it
      ' shows 5. Buttons _btn8 to _btn28 are visible in every month, since d1 + 7 is at least 2
      ' and d1 + 27 is at most 28, the shortest possible dT.
      d1 += 1
      _btn8.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn8.Visible = (d1 > 0 And d1 <= dT)
      _btn8.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn8.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn8.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn9.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn9.Visible = (d1 > 0 And d1 <= dT)
      _btn9.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn9.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn9.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn10.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn10.Visible = (d1 > 0 And d1 <= dT)
      _btn10.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn10.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn10.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn11.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn11.Visible = (d1 > 0 And d1 <= dT)
      _btn11.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn11.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn11.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn12.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn12.Visible = (d1 > 0 And d1 <= dT)
      _btn12.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn12.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn12.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn13.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn13.Visible = (d1 > 0 And d1 <= dT)
      _btn13.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn13.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn13.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn14.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn14.Visible = (d1 > 0 And d1 <= dT)
      _btn14.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      ' As with _btn7, the text stays red whether or not this day is selected.
      _btn14.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, CllFrGiornoOggi_SELEZIONATO)
      _btn14.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn15.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn15.Visible = (d1 > 0 And d1 <= dT)
      _btn15.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn15.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn15.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn16.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn16.Visible = (d1 > 0 And d1 <= dT)
      _btn16.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn16.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn16.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn17.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn17.Visible = (d1 > 0 And d1 <= dT)
      _btn17.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn17.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn17.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn18.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn18.Visible = (d1 > 0 And d1 <= dT)
      _btn18.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn18.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn18.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn19.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn19.Visible = (d1 > 0 And d1 <= dT)
      _btn19.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn19.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn19.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn20.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn20.Visible = (d1 > 0 And d1 <= dT)
      _btn20.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn20.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn20.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn21.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn21.Visible = (d1 > 0 And d1 <= dT)
      _btn21.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn21.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, CllFrGiornoOggi_SELEZIONATO)
      _btn21.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn22.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn22.Visible = (d1 > 0 And d1 <= dT)
      _btn22.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn22.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn22.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn23.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn23.Visible = (d1 > 0 And d1 <= dT)
      _btn23.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn23.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn23.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn24.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn24.Visible = (d1 > 0 And d1 <= dT)
      _btn24.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn24.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn24.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn25.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn25.Visible = (d1 > 0 And d1 <= dT)
      _btn25.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn25.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn25.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn26.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn26.Visible = (d1 > 0 And d1 <= dT)
      _btn26.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn26.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn26.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn27.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn27.Visible = (d1 > 0 And d1 <= dT)
      _btn27.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn27.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn27.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      ' For a 28-day February starting on Monday (d1 = 1), _btn28 shows 28, the last visible day,
      ' so exactly four weeks are filled and every later button is hidden.
      d1 += 1
      _btn28.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn28.Visible = (d1 > 0 And d1 <= dT)
      _btn28.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn28.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, CllFrGiornoOggi_SELEZIONATO)
      _btn28.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn29.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn29.Visible = (d1 > 0 And d1 <= dT)
      _btn29.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn29.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn29.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn30.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn30.Visible = (d1 > 0 And d1 <= dT)
      _btn30.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn30.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn30.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn31.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn31.Visible = (d1 > 0 And d1 <= dT)
      _btn31.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn31.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn31.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn32.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn32.Visible = (d1 > 0 And d1 <= dT)
      _btn32.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn32.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn32.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn33.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn33.Visible = (d1 > 0 And d1 <= dT)
      _btn33.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn33.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn33.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn34.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn34.Visible = (d1 > 0 And d1 <= dT)
      _btn34.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn34.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn34.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn35.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn35.Visible = (d1 > 0 And d1 <= dT)
      _btn35.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      ' Red text regardless of selection here too; this is the last cell of the fifth week.
      _btn35.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, CllFrGiornoOggi_SELEZIONATO)
      _btn35.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      ' _btn36 opens the sixth week, which is needed only for long months starting late in the
      ' week. With a 31-day month starting on Saturday (d1 = -4) it shows 31, and with a 30-day
      ' one it is hidden. With a Sunday start (d1 = -5) it shows 30 and _btn37 shows 31.
      d1 += 1
      _btn36.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn36.Visible = (d1 > 0 And d1 <= dT)
      _btn36.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn36.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn36.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn37.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn37.Visible = (d1 > 0 And d1 <= dT)
      _btn37.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn37.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn37.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn38.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn38.Visible = (d1 > 0 And d1 <= dT)
      _btn38.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn38.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn38.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn39.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn39.Visible = (d1 > 0 And d1 <= dT)
      _btn39.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn39.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn39.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn40.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn40.Visible = (d1 > 0 And d1 <= dT)
      _btn40.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn40.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn40.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn41.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn41.Visible = (d1 > 0 And d1 <= dT)
      _btn41.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      _btn41.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, NormalCllFr)
      _btn41.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)

      d1 += 1
      _btn42.Text = CStr(IIf(d1 > 0 And d1 <= dT, d1.ToString, ""))
      _btn42.Visible = (d1 > 0 And d1 <= dT)
      _btn42.BackColor = IIf(d1 = VALORE.Day, Selezionato, GiornoNormale)
      ' The last button of the block keeps red text like the other seventh buttons.
      _btn42.ForeColor = IIf(d1 = VALORE.Day, CllFrGiornoOggi_SELEZIONATO, CllFrGiornoOggi_SELEZIONATO)
      _btn42.FlatAppearance.BorderSize = IIf(d1 = VALORE.Day, BorderSiz1, BorderSiz0)
      d1 += 1

    Catch ex As Exception
      ' Any exception raised while updating the buttons is passed to TraceErr together with
      ' _VG_errRoot and _VG_errMode, and the result goes to MSG_ERR. Buttons updated before the
      ' failure keep their new values, so the grid can be left partly refreshed.
      MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    End Try
  End Sub

End Class
