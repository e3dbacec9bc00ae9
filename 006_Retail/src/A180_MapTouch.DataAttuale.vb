' Keeps the day shown on the touch map of rooms and tables and the booking window that follows
' from it, and prepares the map when the control loads. Setting DATA_ATTUALE computes a window
' from 06:00 to 06:00 and writes the date label with the Italian month name from GetNomeMese. Once
' initialisation is done, it also refreshes the states of groups and buttons. The load handler
' hands textures and the mode to _CTRLTouch, sets the day to today, opens the default room and
' then starts _timerOGGI. Each tick of the timer compares the current business day with the start
' of the window to show or hide the today indicator.
Imports ElriTor

Partial Public Class A180_MapTouch
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Day shown on the map. Setting it moves the booking window to that day, from 06:00 to 06:00
    ''' of the next day, shows the date and reloads the states of rooms and tables.
    ''' </summary>
    Public Property DATA_ATTUALE() As Date
        Get
            Return _dataAttuale
        End Get
        Set(ByVal value As Date)
            _dataAttuale = value
            ' Only the calendar day of value is used. A value at 14:30 or at 02:00 gives a window
            ' starting at 06:00 of that same day, so callers must pass the business day and not
            ' the clock time.
            _prenotazioniDAL = New Date(value.Year, value.Month, value.Day, 6, 0, 0)
            _prenotazioniAL = _prenotazioniDAL.AddDays(1)
            _lblData.Text = value.Day & " " & GetNomeMese(CByte(value.Month)) & " " & value.Year
            ' Refreshing needs the global initialisation and a created handle. Until then the
            ' setter only stores the window and the label.
            If Libreria_Impostazioni._VG_inizializzazioneAvvenuta AndAlso Me.IsHandleCreated Then
                AggiornaStatoGruppi()
                AggiornaStatoPulsanti()
            End If
        End Set
    End Property

    Private Sub _timerOGGI_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _timerOGGI.Tick
        Try
            ' Works out which 06:00 window the clock falls in: while Hour is 6 or less, the
            ' business day is still yesterday. At 02:00 the start is yesterday at 06:00, and at
            ' 23:00 it is today at 06:00.
            If Now.Hour > 6 Then
                Dim DATAORA As New Date(Now.Year, Now.Month, Now.Day, 6, 0, 0)
                ' The indicator shows only when the displayed window starts at that same instant,
                ' so any other day hides it.
                If DATAORA = _prenotazioniDAL Then
                    _lblLED_OGGI.Visible = True
                Else
                    _lblLED_OGGI.Visible = False
                End If
            Else
                Dim DATAORA As Date = DateAdd(DateInterval.Day, -1, Now)
                Dim DATAORA2 As New Date(DATAORA.Year, DATAORA.Month, DATAORA.Day, 6, 0, 0)
                If DATAORA2 = _prenotazioniDAL Then
                    _lblLED_OGGI.Visible = True
                Else
                    _lblLED_OGGI.Visible = False
                End If
            End If
        Catch ex As Exception
            ' Errors are traced and shown here, not passed out of the tick handler.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Function GetNomeMese(ByVal numero As Byte) As String
        Dim strMese As String = ""
        Try
            ' Numbers outside 1 to 12 match no case, so the empty string is returned.
            Select Case numero
                Case 1
                    strMese = "Gennaio"
                Case 2
                    strMese = "Febbraio"
                Case 3
                    strMese = "Marzo"
                Case 4
                    strMese = "Aprile"
                Case 5
                    strMese = "Maggio"
                Case 6
                    strMese = "Giugno"
                Case 7
                    strMese = "Luglio"
                Case 8
                    strMese = "Agosto"
                Case 9
                    strMese = "Settembre"
                Case 10
                    strMese = "Ottobre"
                Case 11
                    strMese = "Novembre"
                Case 12
                    strMese = "Dicembre"
            End Select
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
        Return strMese
    End Function

    Private Function GetNomeGiorno(ByVal numero As Byte) As String
        Dim strGiorno As String = ""
        Try
            ' Numbering follows DayOfWeek, with Sunday as 0 and Saturday as 6. Values of 7 or more
            ' return the empty string.
            Select Case numero
                Case 1
                    strGiorno = "Lunedì"
                Case 2
                    strGiorno = "Martedì"
                Case 3
                    strGiorno = "Mercoledì"
                Case 4
                    strGiorno = "Giovedi"
                Case 5
                    strGiorno = "Venerdì"
                Case 6
                    strGiorno = "Sabato"
                Case 0
                    strGiorno = "Domenica"
            End Select
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
        Return strGiorno
    End Function

    Private Sub A180_MapTouch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            CaricaImmagini()

            _pbp_T07.Visible = Libreria_Impostazioni._VG_MAPPA_TAVOLIPERMANENTI

            ' The touch control takes its background and the table colour textures from the form's
            ' PictureBoxes after CaricaImmagini has run. The chair texture is left empty.
            With _CTRLTouch

                .SETBACKGROUND(PictureBox10.BackgroundImage)
                .TEXTURE_TAVOLO_NEUTRO = PictureBox0.BackgroundImage
                .TEXTURE_TAVOLO_BLU = PictureBox1.BackgroundImage
                .TEXTURE_TAVOLO_GIALLO = PictureBox2.BackgroundImage
                .TEXTURE_TAVOLO_ROSSO = PictureBox3.BackgroundImage
                .TEXTURE_TAVOLO_VERDE = PictureBox4.BackgroundImage
                .TEXTURE_TAVOLO_VIOLA = PictureBox5.BackgroundImage
                .TEXTURE_CLOCK = PictureBox6.BackgroundImage
                .TEXTURE_SEDIA = Nothing

                .MODALITAFUNZIONAMENTO = _modalitaProgrammazione

            End With


            ' Today, with its booking window (the property), as the day buttons and the date picker set it.
            DATA_ATTUALE = Now.Date

            If Libreria_Impostazioni._VG_inizializzazioneAvvenuta Then
                CaricaMatriceGruppiTouch()
                ' A zero default means no room is opened at start. Otherwise the default group
                ' becomes the displayed one before its view and buttons are built.
                If _gruppoPredefinito <> 0 Then 'caricamento sala predefinita
                    _gruppoVisualizzato = _gruppoPredefinito
                    AggiornaVisualizzazioneGruppi()
                    CaricaPulsantiGruppo(_gruppoPredefinito)
                End If
            End If

            ' The timer is started last, so its first tick already sees the window set above.
            _timerOGGI.Enabled = True

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

End Class
