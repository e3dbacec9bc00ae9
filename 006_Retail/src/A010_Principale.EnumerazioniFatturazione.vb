' A partial main form that wires beach console and map events, a search window result, a daily
' automatic invoicing timer and a SafePay device polling timer. Console handlers load a beach
' booking by code through a new Z010_RicercaGeneralizzata and pass it to a close-account or
' bookings form. The invoicing tick reads the last check date from the configuration XML, walks
' the automatic-invoicing customer list and writes the date back only when every row completes.
' _timer_occupato is shared state that keeps ticks from overlapping.
Imports LibreriaRegistratori
Imports System.Exception
Imports ElriTor
Imports ElriTor.GestioneErrori
Imports ElriTor.StringheSql
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.Libreria_Impostazioni
Imports System.Windows.Forms
Imports System.Runtime.InteropServices

Partial Public Class A010_Principale
    Inherits System.Windows.Forms.Form

#Region " ENUMERAZIONI"

    'All'avvio, relativo al pannello di pulsanti dinamici
    'scelto dal menu a tendina "Dinamic button"

    Enum StatiPanDin
        ''' <summary>
        ''' No explicit values are given, so members number from 0 (DISATTIVO) upward in declaration
        ''' order.
        ''' </summary>
        DISATTIVO
        ANAGRAFICHE
        ARTICOLI
        PERSONE
        ANAGRAFICHESECONDARIE
        EDICOLA
        MAPPE
        SETTAGGI
        DOCUMENTI
        STAMPE
        VENDITA
        SPIAGGIA
        SPIAGGIA_DISATTIVO
        RISTORANTE
    End Enum

    ''' <summary>
    ''' Numbered from 0, so Pulsante_01 is 0 and Pulsante_14 is 13.
    ''' </summary>
    Enum PulsantiPanDin
        Pulsante_01
        Pulsante_02
        Pulsante_03
        Pulsante_04
        Pulsante_05
        Pulsante_06
        Pulsante_07
        Pulsante_08
        Pulsante_09
        Pulsante_10
        Pulsante_11
        Pulsante_12
        Pulsante_13
        Pulsante_14
    End Enum

#End Region

#Region " VARIABILI SCHERMO"

    '_ricercaMODE
    '0   =   Ricerca X ID Menu
    '1   =   Ricerca X codice fidelity
    Enum TipoRicerca
        ''' <summary>
        ''' These values match the Case 0 and Case 1 branches on _ricercaMODE in
        ''' _frmRicerca_valoreConfermato.
        ''' </summary>
        Generalizzata = 0
        CodiceFidelity = 1
    End Enum

#End Region



#Region "CLASSE SPIAGGIA COMPETENZA A010_PRINCIPALE"



    ''' <summary>
    ''' Handles both the console button and the bookings form request, so either path opens the same
    ''' dialog; an empty code does nothing and each call builds a new close-account form.
    ''' </summary>
    Private Sub _consoleIxnedor_tastoChiudiContoPressed(ByVal codiceImpegno As String) Handles _consoleIxnedor.tastoChiudiContoPressed, _frmSpiaggiaPrenotazioni.richiestaFormChiudiContoPressed

        Try

            If codiceImpegno <> "" Then

                Me._frmSpiaggiaChiudiConto = New SpiaggiaChiudiConto(Me)

                '
                'Crea un oggetto di ricerca da cui caricare la PrenotazioneSpiaggia
                '
                With New Z010_RicercaGeneralizzata(Me)
                    Me._frmSpiaggiaChiudiConto.PrenotazioneSpiaggia = .GetFullPrenotazioneSpiaggiaByCode(codiceImpegno)
                End With

                ' Shown modally, so the handler returns only after the dialog is closed.
                Me._frmSpiaggiaChiudiConto.ShowDialog(Me)

            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the booking the same way as the normal close, but runs the closing procedure directly
    ''' without showing the form, then drops the form reference.
    ''' </summary>
    Private Sub _consoleIxnedor_tastoChiudiContoVelocePressed(ByVal codiceImpegno As String) Handles _consoleIxnedor.tastoChiudiContoVelocePressed

        Try

            If codiceImpegno <> "" Then

                Me._frmSpiaggiaChiudiConto = New SpiaggiaChiudiConto(Me)

                '
                'Crea un oggetto di ricerca da cui caricare la PrenotazioneSpiaggia
                '
                With New Z010_RicercaGeneralizzata(Me)
                    Me._frmSpiaggiaChiudiConto.PrenotazioneSpiaggia = .GetFullPrenotazioneSpiaggiaByCode(codiceImpegno)
                End With

                Me._frmSpiaggiaChiudiConto.proceduraDiChiusuraDelConto()

                Me._frmSpiaggiaChiudiConto = Nothing

            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub _consoleIxnedor_tastoOggiPressed() Handles _consoleIxnedor.tastoOggiPressed
        Try

            ' The flag is set on both console and map before the refresh, so both reload with the
            ' same view.
            Me._consoleIxnedor.VisualizzaUscenti = True
            Me._mappaIxnedor.VisualizzaUscenti = True
            Me.aggiornaControlliIxnedor()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub _consoleIxnedor_tastoDataPressed() Handles _consoleIxnedor.tastoDataPressed
        Try

            ' The selector starts on the console's current date; after it closes, the chosen date
            ' is read back from Me.Data.
            With New V025_CommonDataSelector(Me, Nothing, 0, 0, Me._consoleIxnedor.DataVisualizzata)
                .ShowDialog(Me)
            End With

            Me._consoleIxnedor.DataVisualizzata = Me.Data

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub _consoleIxnedor_PLANNING_CLICK(ByVal codiceNumericoOggetto As Integer, ByVal codiceImpegno As String) Handles _consoleIxnedor.PLANNING_CLICK

        Try

            ' The bookings form is opened only when no instance is referenced; in either case the
            ' console is refreshed afterwards.
            If IsNothing(Me._frmSpiaggiaPrenotazioni) Then

                ' visualizza la prenotazione
                Me._frmSpiaggiaPrenotazioni = New SpiaggiaPrenotazioni(Me)

                '
                'Crea un oggetto di ricerca da cui caricare la PrenotazioneSpiaggia
                '
                With New Z010_RicercaGeneralizzata(Me)
                    Me._frmSpiaggiaPrenotazioni.PrenotazioneSpiaggia = .GetFullPrenotazioneSpiaggiaByCode(codiceImpegno)
                End With

                Me._frmSpiaggiaPrenotazioni.ShowDialog(Me)

            End If

            ' aggiorna gli ombrelloni
            Me._consoleIxnedor.aggiornaConsole(codiceNumericoOggetto, 20)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Public Sub aggiornaControlliIxnedor()
        ' Unlike the other handlers, any exception here is ignored and not reported.
        Try

            ' Assigning the property to itself runs its setter again with the same date.
            Me._consoleIxnedor.DataVisualizzata = Me._consoleIxnedor.DataVisualizzata
            ' Without a map only the console is refreshed; with one, the map takes the console's
            ' date and reloads its matrix.
            If Not IsNothing(Me._mappaIxnedor) Then
                Me._mappaIxnedor.dataVisualizzata = Me._consoleIxnedor.DataVisualizzata
                Me._mappaIxnedor.caricaMatriceMappa()

            End If

        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region "FINESTRA DI RICERCA"

    Private Sub _frmRicerca_valoreConfermato(ByVal valore As DataRow) Handles _frmRicerca.valoreConfermato

        Try

            ' 0 stores the selected ID, 1 adds an article to the receipt from the fidelity code;
            ' other modes do nothing.
            Select Case _ricercaMODE
                Case 0
                    '
                    'SALVO L'ID MENU RICERCATO
                    '
                    Me._IDMenuFromRicerca = IIf(IsDBNull(valore("ID")), "", valore("ID"))

                Case 1
                    'AGGIUNTA ARTICOLO A SCONTRINO DAL CODICE FIDELITY

                    If Not IsDBNull(valore("CODFIDELITY")) Then

                        ' Only a code that is neither DBNull nor empty is sent to the receipt as a
                        ' barcode.
                        If Not valore("CODFIDELITY") = "" Then

                            Me.A012_Scontrino1.AggiuntaArticoloRemotaByCodiceBarcode(valore("CODFIDELITY"))

                        End If

                    End If

                Case Else
            End Select

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

#End Region

#Region "TIMER FATTURAZIONE AUTOMATICA"


    Private Sub CONTROLLO_FATTURAZIONE(ByVal sender As Object, ByVal e As System.EventArgs) Handles _timerFatturazione.Tick
        Try

            ' A tick that arrives while a run is still in progress does nothing.
            If Not Me._timer_occupato Then
                Me._timer_occupato = True

                ' Today at midnight; it is compared with the saved check date and with each
                ' customer's last invoicing date.
                Dim DataLancio As Date = New Date(Now.Year, Now.Month, Now.Day, 0, 0, 0)
                Dim sost As New SostitutoHandlerXml(_VG_fileConfigurazione)

                '_VG_DATA_FATTURAZIONE_AUTOMATICA CONTENUTO IL LAST DAY DEL CONTROLLO DELLA FATTURAZIONE AUTOMATICA
                _VG_DATA_FATTURAZIONE_AUTOMATICA = sost.GetValue("//FatturazioneAutomatica/@dataUltimoControllo")

                ' if su orario
                If _VG_DATA_FATTURAZIONE_AUTOMATICA >= DataLancio Then
                    ' Already checked today: the busy flag is released and the next tick repeats
                    ' the check.
                    Me._timer_occupato = False
                    Exit Sub
                Else
                    ' Too early today. With the hour set to 6, at 5:30 Now.Hour is 5 and the run
                    ' waits; from 6:00 it proceeds.
                    If _VG_ORA_FATTURAZIONE_AUTOMATICA > Now.Hour Then
                        Me._timer_occupato = False
                        Exit Sub
                    End If
                End If

                Dim vTrd As A131_FatturazioneDifferita = New A131_FatturazioneDifferita(Me)
                Dim vTras As DataRow
                Dim Ngg As String

                Dim DalDay As Date
                Dim AlDay As Date
                Dim MeseDay As Date

#Region "cliente analiticoTrad"


                If vTrd.ListaClientiFatturazioneAutomatica.Rows.Count <> 0 Then
                    For Each vTras In vTrd.ListaClientiFatturazioneAutomatica.Select("")

                        Ngg = ""

                        ' The match field is picked in the order day, Ng, DalAl, while the branch
                        ' below tests Ng, DalAl, day. A row with both day and Ng set is matched on
                        ' dayFatturazione but invoiced through the Ng branch.
                        If vTras("dayFatturazione") > 0 Then
                            Ngg = "dayFatturazione"
                        ElseIf vTras("NgdayFatturazione") > 0 Then
                            Ngg = "NgdayFatturazione"
                        ElseIf vTras("DalAldayFatturazione") > 0 Then
                            Ngg = "DalAldayFatturazione"
                        Else
                            '
                            'se la fatturazione non è impostata sul giorno passo al cliente successivo
                            '
                            ' A customer row with none of the three day fields set is skipped;
                            ' later customers are still handled and the check date is saved.
                            Continue For

                        End If

                        ' Runs only when the chosen day equals today's day of month and the
                        ' customer's last invoice is before today. Example: day 15, today the
                        ' 15th, last invoiced the 14th, so it proceeds.
                        If vTras(Ngg) = DataLancio.Day And vTras("ultimoDayFatturazione") < DataLancio Then

                            If vTras("NgdayFatturazione") > 0 Then

                                ' The period ends on day Ng of this month at 23:59:59 and starts
                                ' nGgdaFatturare days earlier. Example: Ng 10, 30 days, March of a
                                ' non-leap year gives 8 Feb 23:59:59 to 10 Mar 23:59:59.
                                DalDay = New Date(Now.Year, Now.Month, CInt(vTras("NgdayFatturazione")), 23, 59, 59)

                                ' "false" ends the period one day earlier (9 Mar in the example);
                                ' any other value invoices nothing.
                                Select Case vTras("dayNgFatturazioneCompreso")

                                    Case "true"
                                        vTrd.fatturaAutomatica(CInt(vTras("NgdayFatturazione")), DalDay.AddDays(-vTras("nGgdaFatturare")), DalDay, vTras("codCliente"), vTras("tipoFatturazione"), vTras("mail"), vTras("pdf"))

                                    Case "false"
                                        vTrd.fatturaAutomatica(CInt(vTras("NgdayFatturazione")), DalDay.AddDays(-vTras("nGgdaFatturare")), DalDay.AddDays(-1), vTras("codCliente"), vTras("tipoFatturazione"), vTras("mail"), vTras("pdf"))

                                End Select

                            ElseIf vTras("DalAldayFatturazione") > 0 Then

                                ' Both ends fall in the previous month, and each day is clamped to
                                ' that month's length. Example: in March with dal 1 and al 31 of a
                                ' 28-day February, the period is 1 Feb 00:00:00 to 28 Feb
                                ' 23:59:59.
                                MeseDay = New Date(Now.Year, Now.Month, 1, 0, 0, 0).AddMonths(-1)
                                DalDay = New Date(MeseDay.Year, MeseDay.Month, Math.Min(CInt(vTras("dal_DiOgniMese")), Date.DaysInMonth(MeseDay.Year, MeseDay.Month)), 0, 0, 0)

                                MeseDay = New Date(Now.Year, Now.Month, 1, 23, 59, 59).AddMonths(-1)
                                AlDay = New Date(MeseDay.Year, MeseDay.Month, Math.Min(CInt(vTras("al_DiOgniMese")), Date.DaysInMonth(MeseDay.Year, MeseDay.Month)), 23, 59, 59)

                                vTrd.fatturaAutomatica(CInt(vTras("DalAldayFatturazione")), vTrd.controlloMese(DalDay), vTrd.controlloMese(AlDay), vTras("codCliente"), vTras("tipoFatturazione"), vTras("mail"), vTras("pdf"))

                            ElseIf vTras("dayFatturazione") > 0 Then

                                ' Invoices everything from the fixed start in 2000 up to day
                                ' dayFatturazione of this month at 23:59:59, or up to the day
                                ' before when the flag is "false".
                                AlDay = New Date(Now.Year, Now.Month, CInt(vTras("dayFatturazione")), 23, 59, 59)

                                Select Case vTras("dayFatturazioneCompreso")

                                    Case "true"
                                        vTrd.fatturaAutomatica(CInt(vTras("dayFatturazione")), "01/01/2000 00:00:00", AlDay, vTras("codCliente"), vTras("tipoFatturazione"), vTras("mail"), vTras("pdf"))

                                    Case "false"
                                        vTrd.fatturaAutomatica(CInt(vTras("dayFatturazione")), "01/01/2000 00:00:00", AlDay.AddDays(-1), vTras("codCliente"), vTras("tipoFatturazione"), vTras("mail"), vTras("pdf"))

                                End Select
                            End If
                        End If

                        ' This runs for every customer row with today's date, whether or not it
                        ' was due today. A False result stops the run and disables the timer,
                        ' clearing the busy flag and leaving the check date unsaved.
                        If Not vTrd.aggiornaClientiFatturazioneAutomatica(vTras("codCliente"), DataLancio) Then
                            ' The partial run stops here, so the check date is not saved and the
                            ' next day the date check does not exit early.
                            vTrd.Dispose()
                            vTrd = Nothing
                            Me._timer_occupato = False
                            Me._timerFatturazione.Enabled = False
                            Exit Sub
                        End If
                    Next
                End If
#End Region
                ' The whole list has been processed, so the invoicing object is released before
                ' the date is saved.
                vTrd.Dispose()
                vTrd = Nothing

                'AGGIORNO DATA DELL'ULTIMO CONTROLLO DELLA FATTURAZIONE AUTOMATICA
                _VG_DATA_FATTURAZIONE_AUTOMATICA = DataLancio
                ' Saved as yyyy-MM-dd, so any later tick today exits at the first date check.
                sost.SetValue("//FatturazioneAutomatica/@dataUltimoControllo", Xml.XmlConvert.ToString(_VG_DATA_FATTURAZIONE_AUTOMATICA, "yyyy-MM-dd"))
                sost = Nothing

                Me._timer_occupato = False
            End If

            Exit Sub

        Catch ex As Exception
            ' Any failure reports the error, clears the busy flag and disables the invoicing
            ' timer, so it stops ticking.
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            Me._timer_occupato = False
            Me._timerFatturazione.Enabled = False
        End Try
    End Sub

#End Region


#Region "SAFE PAY"

    Private Sub _timerSafePay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _timerSafePay.Tick

        ' Static, so it keeps the last text written to the receipt display across ticks and avoids
        ' rewriting an unchanged value.
        Static stato_precedente As String = ""

        Try

            ' Polling happens only while SafePay is active and its diagnostic value is 3.
            If _VG_SafePay_state _
            AndAlso _VG_SafePay_diagnostic = 3 Then

                ' recupera i valori del totale e del deposito
                Dim totale As Decimal = (DISPOSITIVO_SafePay.SafePay_TOTALE() / 100)
                ' Raw device values are divided by 100 (for example 1250 becomes 12.50); a
                ' negative total or deposit skips the whole tick.
                If totale < 0 Then Exit Sub
                Dim deposito As Decimal = (DISPOSITIVO_SafePay.SafePay_DEPOSITO() / 100)
                If deposito < 0 Then Exit Sub

                Dim msg_totale As String = "SafePay - Tot: " & Format(totale, "0.00") & " Dep: " & Format(deposito, "0.00")
                Dim msg_deposito As String = "Totale: " & Format(totale, "0.00") & " Deposito: " & Format(deposito, "0.00")

                ' The remembered text changes only when the receipt control exists, so without it
                ' the comparison fails again on every tick.
                If stato_precedente <> msg_totale Then
                    If Not IsNothing(Me.A012_Scontrino1) Then
                        ' visualizza totale e deposito
                        Me.A012_Scontrino1.stringaDisplayGeneral = msg_totale
                        stato_precedente = msg_totale
                    End If
                End If

                ' The device form is optional; without it no device message is fetched.
                If Not IsNothing(Me._formDispositivoSafePay) Then
                    With Me._formDispositivoSafePay
                        ' visualizza totale e deposito
                        .StringaTotDep = msg_deposito
                        Dim nuovoMessaggio As String = DISPOSITIVO_SafePay.SafePay_Message()
                        ' A blank message leaves the form as it is; otherwise Message is set
                        ' twice, first to the current time and then to the text.
                        If nuovoMessaggio.Trim <> "" Then
                            ' stampa del messaggio
                            .Message = Now
                            .Message = nuovoMessaggio
                        End If

                    End With
                End If
            End If

        Catch ex As Exception
            ' Errors are reported, and the timer keeps running for the next tick.
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

#End Region

End Class
