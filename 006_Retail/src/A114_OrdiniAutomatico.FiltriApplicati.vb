' Collects the settings for automatic order generation and runs the generation in the background.
' The date pickers, plus/minus buttons, radio buttons and text boxes each update a private field
' within its bounds. Each handler then calls VisualizzaParametriAttuali, which copies every
' current setting into the read-only _txtPar_ boxes. btnEsegui_Click starts _ElaboraThread and the
' Orologio2 timer. The timer polls _isAlive, which ElaboraOrdine clears in its Finally. When the
' flag is cleared, the timer reloads the calling form through OnThreadEnd, reports any error left
' in _ErroreGenerato and closes this form.
Imports ElriTor
Imports System.Data.SqlClient
Imports System.Threading

Partial Public Class A114_OrdiniAutomatico
    Inherits System.Windows.Forms.Form

#Region "Filtri applicati"


    ''' <summary>
    ''' Rebuilds the whole parameter panel from the current field and control values, so any handler
    ''' can call it after changing one value. Any exception, such as the CInt overflow below, is
    ''' passed to MSG_ERR instead of escaping the event handler.
    ''' </summary>
    Private Sub VisualizzaParametriAttuali()
        Try
            _txtPar_key.Text = AppParameters.Radice.ToUpper
            _txtPar_keyaz.Text = AppParameters.Azienda.ToUpper

            _txtPar_numeroOrdine.Text = _numeroOrdine
            _txtPar_denominazioneFornitore.Text = _denominazioneFornitore

            ' Rebuilds each picker value at midnight, dropping the time of day that the picker may
            ' carry.
            Dim dataI As New DateTime(Year(_dtpDataInizio.Value), Month(_dtpDataInizio.Value), Microsoft.VisualBasic.DateAndTime.Day(_dtpDataInizio.Value), 0, 0, 0)
            Dim dataF As New DateTime(Year(_dtpDataFine.Value), Month(_dtpDataFine.Value), Microsoft.VisualBasic.DateAndTime.Day(_dtpDataFine.Value), 0, 0, 0)

            ' These use the default culture formatting of DateTime.ToString, with a marker text
            ' appended.
            _txtPar_dataI.Text = dataI.ToString & "   (NO SQL FORMAT!)"
            _txtPar_dataF.Text = dataF.ToString & "   (NO SQL FORMAT!)"

            ' _tipoCalcolo holds 0, 1 or 2, as set by the three calculation radio buttons below.
            _txtPar_soloVenduto.Text = _tipoCalcolo.ToString

            Dim fabbisogno As Integer = 0
            Dim coperturaPrevista As Integer = 0
            ' In day-count mode the two values come straight from the spin fields. In date mode
            ' they are counted from today. Example: an order-duration date 10 days ahead with 2
            ' expected closing days gives 10 - 2 + 1 = 9 days of need.
            If _modalitaInserimentoGiorni Then
                fabbisogno = _giorniCoperturaOrdine
                coperturaPrevista = _giorniConsegnatoIl
            Else
                fabbisogno = DateDiff(DateInterval.Day, Today, _DtpDurataOrdine.Value.Date) - _giorniChiusuraPrevista + 1
                ' Delivery on today's date gives 0, and a past date gives a negative number, which
                ' is shown as is.
                coperturaPrevista = DateDiff(DateInterval.Day, Today, _DtpConsegnaOrdine.Value.Date)
            End If

            _txtPar_ggFabbisogno.Text = fabbisogno
            _txtPar_ggApprovigionamento.Text = coperturaPrevista

            ' Non-numeric or empty text in _TxtFido shows a spending limit of 0.
            If IsNumeric(_TxtFido.Text) = False Then
                _txtPar_spesaMassima.Text = "0"
            Else
                ' CInt rounds to the nearest even value, so "12.5" gives 12. A number beyond the
                ' Integer range throws, and the Catch below shows it.
                _txtPar_spesaMassima.Text = CInt(_TxtFido.Text).ToString
            End If

            _txtPar_ERR_DESC.Text = ""
            _txtPar_codiceOperatore.Text = Libreria_Impostazioni._VG_UTENTE_codice

            _txtPar_giornichiusuraperiodo.Text = _giorniChiusuraPeriodoConsiderato

            ' The safety-stock bypass is shown as the flag "1" or "0".
            If _chkByPassScortaSicurezza.Checked Then
                _txtPar_noScortaSicurezza.Text = "1"
            Else
                _txtPar_noScortaSicurezza.Text = "0"
            End If

            _txtPar_giorniPerVenduto.Text = _giorniPerMediaVenduto.ToString

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Any change to the end date resets the chosen closing days to 0, because the maximum allowed
    ''' may shrink. The handler then recomputes that maximum from the span of the two dates.
    ''' </summary>
    Private Sub _dtpDataFine_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _dtpDataFine.ValueChanged

        _giorniChiusuraPeriodoConsiderato = 0
        _txtGiorniChiusuraPeriodoConsiderato.Text = "0"

        ' The comparison is on the full ToString text, time of day included. Two pickers on the
        ' same date with different times go on to the count below, which gives gg = 1 and a
        ' maximum of 0.
        If _dtpDataInizio.Value.ToString = _dtpDataFine.Value.ToString Then
            _numMaxGiorniChiusuraPossibili = 0
            _lblGiorniVendite.Text = _DG("00450501")
            VisualizzaParametriAttuali()
            Exit Sub
        End If

        Dim dataI As New DateTime(Year(_dtpDataInizio.Value), Month(_dtpDataInizio.Value), Microsoft.VisualBasic.DateAndTime.Day(_dtpDataInizio.Value), 0, 0, 0)
        Dim dataF As New DateTime(Year(_dtpDataFine.Value), Month(_dtpDataFine.Value), Microsoft.VisualBasic.DateAndTime.Day(_dtpDataFine.Value), 0, 0, 0)

        ' The count includes both ends. Example: the 1st to the 5th gives DateDiff 4, so gg = 5
        ' and at most 4 closing days. An end date 3 days before the start gives gg = -2, which
        ' takes the Else branch.
        Dim gg As Integer = CInt(DateDiff(DateInterval.Day, dataI, dataF)) + 1
        If gg > 0 Then
            _numMaxGiorniChiusuraPossibili = gg - 1
            _lblGiorniVendite.Text = _DG("00450502") & gg.ToString

        Else
            _numMaxGiorniChiusuraPossibili = 0
            _lblGiorniVendite.Text = _DG("00450503")
        End If

        VisualizzaParametriAttuali()
    End Sub

    ''' <summary>
    ''' Same logic as the end-date handler, using its own label texts. Either picker changing resets
    ''' the closing days and recomputes the maximum.
    ''' </summary>
    Private Sub _dtpDataInizio_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _dtpDataInizio.ValueChanged
        _giorniChiusuraPeriodoConsiderato = 0
        _txtGiorniChiusuraPeriodoConsiderato.Text = "0"

        If _dtpDataInizio.Value.ToString = _dtpDataFine.Value.ToString Then
            _numMaxGiorniChiusuraPossibili = 0
            _lblGiorniVendite.Text = _DG("00450504")
            VisualizzaParametriAttuali()
            Exit Sub
        End If

        Dim dataI As New DateTime(Year(_dtpDataInizio.Value), Month(_dtpDataInizio.Value), Microsoft.VisualBasic.DateAndTime.Day(_dtpDataInizio.Value), 0, 0, 0)
        Dim dataF As New DateTime(Year(_dtpDataFine.Value), Month(_dtpDataFine.Value), Microsoft.VisualBasic.DateAndTime.Day(_dtpDataFine.Value), 0, 0, 0)

        Dim gg As Integer = CInt(DateDiff(DateInterval.Day, dataI, dataF)) + 1
        If gg > 0 Then
            _numMaxGiorniChiusuraPossibili = gg - 1
            _lblGiorniVendite.Text = _DG("00450505") & gg.ToString

        Else
            _numMaxGiorniChiusuraPossibili = 0
            _lblGiorniVendite.Text = _DG("00450506")
        End If

        VisualizzaParametriAttuali()
    End Sub

    ''' <summary>
    ''' The closing-day count never goes below 0 through this button.
    ''' </summary>
    Private Sub _bnMeno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnMeno.Click
        If _giorniChiusuraPeriodoConsiderato > 0 Then
            _giorniChiusuraPeriodoConsiderato -= 1
            _txtGiorniChiusuraPeriodoConsiderato.Text = _giorniChiusuraPeriodoConsiderato.ToString
        End If

        VisualizzaParametriAttuali()
    End Sub

    Private Sub _bnPiu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnPiu.Click
        ' The upper bound is _numMaxGiorniChiusuraPossibili, which is one less than the days in
        ' the sales period. A period of 1 day therefore allows no closing days.
        If _giorniChiusuraPeriodoConsiderato < _numMaxGiorniChiusuraPossibili Then
            _giorniChiusuraPeriodoConsiderato += 1
            _txtGiorniChiusuraPeriodoConsiderato.Text = _giorniChiusuraPeriodoConsiderato.ToString
        End If

        VisualizzaParametriAttuali()
    End Sub

    ''' <summary>
    ''' Typed values are accepted only in the range 0 to the current maximum. Anything else,
    ''' including text that Integer.Parse rejects, is dropped silently. The Finally then writes the
    ''' kept value back, so invalid input reverts on leaving the box.
    ''' </summary>
    Private Sub _txtGiorniChiusuraPeriodoConsiderato_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtGiorniChiusuraPeriodoConsiderato.LostFocus
        Try
            Dim investigato As Integer = Integer.Parse(_txtGiorniChiusuraPeriodoConsiderato.Text)
            If investigato >= 0 And investigato <= _numMaxGiorniChiusuraPossibili Then
                _giorniChiusuraPeriodoConsiderato = investigato
            End If
        Catch ex As Exception

        Finally
            _txtGiorniChiusuraPeriodoConsiderato.Text = _giorniChiusuraPeriodoConsiderato.ToString
        End Try

        VisualizzaParametriAttuali()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both the button being checked and the one being cleared. The Else
    ''' branch restores the plain colour on the button losing the check.
    ''' </summary>
    Private Sub _rdbVenduto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rdbVenduto.CheckedChanged
        Dim colore As Drawing.Color = Drawing.Color.FromArgb(255, 255, 128, 128)

        ' Plain sales mode (_tipoCalcolo = 1) fixes the averaging days at 1 and locks their
        ' controls. It disables the need group and clears _chkSwitchModeGiorni, whose own handler
        ' then returns the form to date entry.
        If _rdbVenduto.Checked = True Then
            _rdbVenduto.BackColor = colore
            _lblDescrizioneCalcolo.Text = _DG("00450507")

            _bnMenoGiorniVenduto.Enabled = False
            _bnPiuGiorniVenduto.Enabled = False
            _txtGiorniVenduto.Text = 1
            _giorniPerMediaVenduto = 1

            _txtGiorniVenduto.Enabled = False

            _tipoCalcolo = 1
            _gbFabbisogno.Enabled = False
            _chkSwitchModeGiorni.Checked = False

        Else
            _rdbVenduto.BackColor = SystemColors.ControlDarkDark
        End If

        VisualizzaParametriAttuali()
    End Sub

    Private Sub _rdbVendutoMedio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rdbVendutoMedio.CheckedChanged
        Dim colore As Drawing.Color = Drawing.Color.FromArgb(255, 255, 128, 128)

        ' Average sales mode (_tipoCalcolo = 2) also resets the averaging days to 1, but leaves
        ' their buttons and box enabled so the user can change them.
        If _rdbVendutoMedio.Checked = True Then
            _rdbVendutoMedio.BackColor = colore
            _lblDescrizioneCalcolo.Text = _DG("00450508")

            _bnMenoGiorniVenduto.Enabled = True
            _bnPiuGiorniVenduto.Enabled = True
            _txtGiorniVenduto.Text = 1
            _giorniPerMediaVenduto = 1

            _txtGiorniVenduto.Enabled = True

            _tipoCalcolo = 2
            _gbFabbisogno.Enabled = False
            _chkSwitchModeGiorni.Checked = False
        Else
            _rdbVendutoMedio.BackColor = SystemColors.ControlDarkDark
        End If

        VisualizzaParametriAttuali()
    End Sub

    Private Sub _rdbOttimizzato_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rdbOttimizzato.CheckedChanged
        Dim colore As Drawing.Color = Drawing.Color.FromArgb(255, 255, 128, 128)

        ' Optimised mode (_tipoCalcolo = 0) is the only one that enables the need group. It does
        ' not touch _chkSwitchModeGiorni, so the current entry mode is kept.
        If _rdbOttimizzato.Checked = True Then
            _rdbOttimizzato.BackColor = colore
            _lblDescrizioneCalcolo.Text = _DG("00450509") & vbCrLf & _DG("00450510")

            _bnMenoGiorniVenduto.Enabled = False
            _bnPiuGiorniVenduto.Enabled = False
            _txtGiorniVenduto.Text = 1
            _giorniPerMediaVenduto = 1

            _txtGiorniVenduto.Enabled = False


            _tipoCalcolo = 0
            _gbFabbisogno.Enabled = True
        Else
            _rdbOttimizzato.BackColor = SystemColors.ControlDarkDark
        End If

        VisualizzaParametriAttuali()
    End Sub

    Private Sub _bnMenoGiorniVenduto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnMenoGiorniVenduto.Click
        ' The averaging days never drop below 1.
        If _giorniPerMediaVenduto > 1 Then
            _giorniPerMediaVenduto -= 1
            _txtGiorniVenduto.Text = _giorniPerMediaVenduto.ToString
        End If

        VisualizzaParametriAttuali()
    End Sub

    Private Sub _bnPiuGiorniVenduto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnPiuGiorniVenduto.Click
        ' The averaging days are capped at _numMaxGiorniPerMediaVenduto.
        If _giorniPerMediaVenduto < _numMaxGiorniPerMediaVenduto Then
            _giorniPerMediaVenduto += 1
            _txtGiorniVenduto.Text = _giorniPerMediaVenduto.ToString
        End If

        VisualizzaParametriAttuali()
    End Sub

    Private Sub _txtGiorniVenduto_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtGiorniVenduto.LostFocus
        Try
            ' Parse failures are swallowed, and the Finally restores the last valid value into the
            ' box.
            Dim investigato As Integer = Integer.Parse(_txtGiorniVenduto.Text)
            ' Typed input accepts 1.._numMaxGiorniPerMediaVenduto.
            If investigato >= 1 And investigato <= _numMaxGiorniPerMediaVenduto Then
                _giorniPerMediaVenduto = investigato
            End If
        Catch ex As Exception

        Finally
            _txtGiorniVenduto.Text = _giorniPerMediaVenduto.ToString
        End Try

        VisualizzaParametriAttuali()
    End Sub

    ''' <summary>
    ''' Switches between entering coverage and delivery as day counts (checked) and as dates
    ''' (cleared). VisualizzaParametriAttuali reads _modalitaInserimentoGiorni to pick which source
    ''' to use. The closing-forecast controls are shown only in date mode, the only mode where they
    ''' are subtracted.
    ''' </summary>
    Private Sub _chkSwitchModeGiorni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkSwitchModeGiorni.CheckedChanged
        If _chkSwitchModeGiorni.Checked Then
            _modalitaInserimentoGiorni = True
            _bnMenoCoperturaOrdine.Visible = True
            _bnPiuCoperturaOrdine.Visible = True
            _txtGiorniCoperturaOrdine.Visible = True

            _bnMenoConsegnatoIl.Visible = True
            _bnPiuConsegnatoIl.Visible = True
            _txtGiorniConsegnatoIl.Visible = True

            _DtpDurataOrdine.Visible = False
            _DtpConsegnaOrdine.Visible = False
            _lblDataOrdinatoFinoa.Text = _DG("00450511")
            _lblDescOrdinatoFinoa.Visible = False
            _lblDataConsegnaOrdine.Text = _DG("00450512")
            _lblDescDataConsegnaOrdine.Visible = False

            _lblGiorniCopertura.Visible = False
            _lblGiorniConsegna.Visible = False

            AbilitaGroupBoxGiorniApertura(False)
        Else
            _modalitaInserimentoGiorni = False
            _bnMenoCoperturaOrdine.Visible = False
            _bnPiuCoperturaOrdine.Visible = False
            _txtGiorniCoperturaOrdine.Visible = False

            _bnMenoConsegnatoIl.Visible = False
            _bnPiuConsegnatoIl.Visible = False
            _txtGiorniConsegnatoIl.Visible = False

            _DtpDurataOrdine.Visible = True
            _DtpConsegnaOrdine.Visible = True
            _lblDataOrdinatoFinoa.Text = _DG("00450513")
            _lblDescOrdinatoFinoa.Visible = True
            _lblDataConsegnaOrdine.Text = _DG("00450514")
            _lblDescDataConsegnaOrdine.Visible = True

            _lblGiorniCopertura.Visible = True
            _lblGiorniConsegna.Visible = True

            AbilitaGroupBoxGiorniApertura(True)

        End If

        VisualizzaParametriAttuali()
    End Sub


    ''' <summary>
    ''' A new order-duration date resets the expected closing days to 0. It then sets their maximum
    ''' to the days from today to that date, counting both ends. Example: today's date gives 1, and
    ''' yesterday gives 0, which allows no closing days.
    ''' </summary>
    Private Sub _DtpDurataOrdine_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _DtpDurataOrdine.ValueChanged
        Try
            _txtChiusuraPrevista.Text = "0"
            _giorniChiusuraPrevista = 0
            ' This is the value kept if the DateDiff below throws before the maximum is set.
            _maxGiorniChiusuraPrevista = 1

            Dim giorni As Integer = DateDiff(DateInterval.Day, Today, _DtpDurataOrdine.Value.Date) + 1

            If giorni > 0 Then
                _lblGiorniCopertura.Text = _DG("00450515") & giorni.ToString
                _maxGiorniChiusuraPrevista = giorni
            Else
                _lblGiorniCopertura.Text = _DG("00450516")
                _maxGiorniChiusuraPrevista = 0
            End If

            VisualizzaParametriAttuali()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _DtpConsegnaOrdine_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _DtpConsegnaOrdine.ValueChanged
        Try
            ' Unlike the duration picker, this count excludes today, so delivery today gives 0 and
            ' shows the alternative label.
            Dim giorni As Integer = DateDiff(DateInterval.Day, Today, _DtpConsegnaOrdine.Value.Date)

            If giorni > 0 Then
                _lblGiorniConsegna.Text = _DG("00450517") & giorni.ToString
            Else
                _lblGiorniConsegna.Text = _DG("00450518")
            End If

            VisualizzaParametriAttuali()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnMenoCoperturaOrdine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnMenoCoperturaOrdine.Click
        ' Coverage days stop at 0 going down.
        If _giorniCoperturaOrdine > 0 Then
            _giorniCoperturaOrdine -= 1
            _txtGiorniCoperturaOrdine.Text = _giorniCoperturaOrdine.ToString
        End If

        VisualizzaParametriAttuali()
    End Sub

    Private Sub _bnPiuCoperturaOrdine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnPiuCoperturaOrdine.Click
        ' No upper bound applies to the coverage days here, unlike the other spin fields.
        _giorniCoperturaOrdine += 1
        _txtGiorniCoperturaOrdine.Text = _giorniCoperturaOrdine.ToString

        VisualizzaParametriAttuali()
    End Sub

    Private Sub _txtGiorniCoperturaOrdine_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtGiorniCoperturaOrdine.LostFocus
        Try
            Dim investigato As Integer = Integer.Parse(_txtGiorniCoperturaOrdine.Text)
            ' Typed coverage days only need to be 0 or more. Other input reverts through the
            ' Finally.
            If investigato >= 0 Then
                _giorniCoperturaOrdine = investigato
            End If
        Catch ex As Exception

        Finally
            _txtGiorniCoperturaOrdine.Text = _giorniCoperturaOrdine.ToString
        End Try

        VisualizzaParametriAttuali()
    End Sub

    Private Sub _bnMenoConsegnatoIl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnMenoConsegnatoIl.Click
        ' Delivery days stop at 0 going down.
        If _giorniConsegnatoIl > 0 Then
            _giorniConsegnatoIl -= 1
            _txtGiorniConsegnatoIl.Text = _giorniConsegnatoIl.ToString
        End If

        VisualizzaParametriAttuali()
    End Sub

    Private Sub _bnPiuConsegnatoIl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnPiuConsegnatoIl.Click
        ' Like coverage, delivery days have no upper bound.
        _giorniConsegnatoIl += 1
        _txtGiorniConsegnatoIl.Text = _giorniConsegnatoIl.ToString

        VisualizzaParametriAttuali()
    End Sub

    Private Sub _txtGiorniConsegnatoIl_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtGiorniConsegnatoIl.LostFocus
        Try
            Dim investigato As Integer = Integer.Parse(_txtGiorniConsegnatoIl.Text)
            ' Typed delivery days only need to be 0 or more. Other input reverts through the
            ' Finally.
            If investigato >= 0 Then
                _giorniConsegnatoIl = investigato
            End If
        Catch ex As Exception

        Finally
            _txtGiorniConsegnatoIl.Text = _giorniConsegnatoIl.ToString
        End Try

        VisualizzaParametriAttuali()
    End Sub

    Private Sub _bnMenoChiusuraPrevista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnMenoChiusuraPrevista.Click
        If _giorniChiusuraPrevista > 0 Then
            _giorniChiusuraPrevista -= 1
            _txtChiusuraPrevista.Text = _giorniChiusuraPrevista.ToString
        End If

        VisualizzaParametriAttuali()
    End Sub

    Private Sub _bnPiuChiusuraPrevista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnPiuChiusuraPrevista.Click
        ' The bound comes from _DtpDurataOrdine_ValueChanged, so the closing days cannot exceed
        ' the days in the order period.
        If _giorniChiusuraPrevista < _maxGiorniChiusuraPrevista Then
            _giorniChiusuraPrevista += 1
            _txtChiusuraPrevista.Text = _giorniChiusuraPrevista.ToString
        End If

        VisualizzaParametriAttuali()

    End Sub

    Private Sub _txtChiusuraPrevista_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtChiusuraPrevista.LostFocus
        Try
            Dim investigato As Integer = Integer.Parse(_txtChiusuraPrevista.Text)
            ' Accepts typed values from 0 to the current maximum, keeping the same bounds as the
            ' buttons above.
            If investigato >= 0 And investigato <= _maxGiorniChiusuraPrevista Then
                _giorniChiusuraPrevista = investigato
            End If
        Catch ex As Exception

        Finally
            _txtChiusuraPrevista.Text = _giorniChiusuraPrevista.ToString
        End Try

        VisualizzaParametriAttuali()

    End Sub

    ''' <summary>
    ''' Only toggles visibility of the expected-closing controls. Their values are kept, but
    ''' VisualizzaParametriAttuali ignores them in day-count mode.
    ''' </summary>
    Private Sub AbilitaGroupBoxGiorniApertura(ByVal abilita As Boolean)

        If abilita Then
            _lblChiusuraPrevista.Visible = True
            _bnPiuChiusuraPrevista.Visible = True
            _bnMenoChiusuraPrevista.Visible = True
            _txtChiusuraPrevista.Visible = True
        Else
            _lblChiusuraPrevista.Visible = False
            _bnPiuChiusuraPrevista.Visible = False
            _bnMenoChiusuraPrevista.Visible = False
            _txtChiusuraPrevista.Visible = False
        End If

    End Sub
#End Region

#Region "By-passa scorta minima"

    ''' <summary>
    ''' The checkbox is read directly by VisualizzaParametriAttuali, so only a refresh is needed
    ''' here.
    ''' </summary>
    Private Sub _chkByPassScortaSicurezza_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkByPassScortaSicurezza.CheckedChanged
        VisualizzaParametriAttuali()
    End Sub

    ''' <summary>
    ''' Resets non-numeric text to "0" when the box loses focus. That change raises TextChanged,
    ''' which refreshes the panel again.
    ''' </summary>
    Private Sub _TxtFido_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _TxtFido.LostFocus
        If IsNumeric(_TxtFido.Text) = False Then
            _TxtFido.Text = "0"
        End If
    End Sub

    Private Sub _TxtFido_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _TxtFido.TextChanged
        VisualizzaParametriAttuali()
    End Sub

#End Region

#Region "Elaborazione ordine"

    ''' <summary>
    ''' Starts the background generation and the timer that watches it. _isAlive is set before Start
    ''' so that a timer tick cannot take the finished branch before the thread has run.
    ''' </summary>
    Private Sub btnEsegui_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEsegui.Click
        Try

            _isAlive = True
            _ElaboraThread.Start()

            'algoritmo caricamento barra di progressione
            Orologio2.Enabled = True

            _pcbBarra.Visible = True
            ' The button stays disabled until the run ends, and a Thread object can be started
            ' only once. At the end the form closes, so each instance runs the generation once.
            _bnEsegui.Enabled = False

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Each tick either refreshes the progress box while the thread runs, or performs the one-time
    ''' completion steps once _isAlive is False.
    ''' </summary>
    Private Sub Orologio2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Orologio2.Tick
        Dim errCode As Short
        Try
            If _isAlive Then
                _pcbBarra.Refresh()
                _Inc += _IncR
                ' Keeps _Inc within 0 to 359 as long as _IncR is below 360. Example: 355 + 10 =
                ' 365 becomes 5.
                If _Inc > 359 Then _Inc -= 360
            Else
                ' Stopping the timer here stops further ticks, so the completion steps are not run
                ' again.
                errCode = 0

                _bnEsegui.Enabled = True
                _pcbBarra.Visible = False
                Orologio2.Enabled = False

                Cursor.Current = Windows.Forms.Cursors.WaitCursor

                ' OnThreadEnd runs on the UI thread from the timer, so it can update the calling
                ' form's grids directly. It sets errCode when the reload fails.
                OnThreadEnd(errCode)

                Select Case errCode
                    Case 0
                        'ok
                    Case Else
                        MSG_ERR(_ErroreGenerato, True)
                End Select

                Cursor.Current = Windows.Forms.Cursors.Default
                ' "OK!" is the success value set when ElaboraOrdine starts. Any other text is
                ' shown as an error, unless the reload error above was already shown.
                If errCode = 0 AndAlso _ErroreGenerato <> "OK!" Then
                    MSG_ERR(_ErroreGenerato, True)
                End If
                ' The form closes after every run, whether the generation and reload succeeded or
                ' failed.
                Me.Close()
            End If


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Picks the caller to refresh using the same flag that ElaboraOrdine uses to pick the
    ''' generation routine, so the reload always matches the form that started the run.
    ''' </summary>
    Private Sub OnThreadEnd(ByRef errCode As Short)
        If _aperturaDaFormCreazioneOrdiniInterni = False Then
            OnThreadEndOrdiniForm(errCode)
        Else
            OnThreadEndCreazioneOrdiniInterniForm(errCode)
        End If
    End Sub

    ''' <summary>
    ''' If the article reload returns a non-zero errCode, ERROR_ON_AGG_GRIGLIA_ULTIMI_ARTICOLI is
    ''' stored in _ErroreGenerato for Orologio2_Tick to show. The grid display call runs in both
    ''' cases with the same errCode variable.
    ''' </summary>
    Private Sub OnThreadEndOrdiniForm(ByRef errCode As String)
        _classeOrdini.CallLoadArticoliInseritiByCodOrdine(errCode)

        Select Case errCode
            Case 0
            Case Else
                _ErroreGenerato = ERROR_ON_AGG_GRIGLIA_ULTIMI_ARTICOLI
        End Select

        _classeOrdini.CallVisualizzaArticoliNellaGriglia(errCode)
    End Sub

    ''' <summary>
    ''' Only refills the grid and never changes errCode, so the timer treats this path as
    ''' successful.
    ''' </summary>
    Private Sub OnThreadEndCreazioneOrdiniInterniForm(ByRef errCode As String)
        _cCreazOrdInt.CallFillGrid()
    End Sub

    ''' <summary>
    ''' Runs the generation on the worker thread. _ErroreGenerato starts as "OK!" and is replaced by
    ''' the trace text if anything throws.
    ''' </summary>
    Private Sub ElaboraOrdine()
        Dim cmd As SqlCommand = Nothing
        _ErroreGenerato = "OK!"
        _isAlive = True

        Try
            'creo una connessione dedicata al thread
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            _conn.Open()
            cmd = _conn.CreateCommand

            ' The flag chooses the generation routine for the calling form, and each routine
            ' receives the command created on this connection.
            If _aperturaDaFormCreazioneOrdiniInterni = False Then
                EseguiGenerazioneByOrdiniForm(cmd)
            Else
                EseguiGenerazioneByCreazioneOrdiniInterniForm(cmd)
            End If

        Catch ex As Exception
            ' The exception is stored rather than shown, because this code runs off the UI thread.
            ' Orologio2_Tick displays it after completion.
            _ErroreGenerato = TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)

        Finally
            OLD_FUNCTION.CheckConnection(_conn)
            ' Cleared last, after the connection check, so the timer sees the end only once all
            ' database work here is finished.
            _isAlive = False
        End Try
    End Sub


#End Region


End Class
