' Holds the date chosen in the selector form and shows it in Italian. Setting VALORE writes the
' day, month name and year into a label and names the weekday, in red on Sunday and white
' otherwise. It then calls AggiornaGiorno, AggiornaMese and AggiornaAnno. GetNomeMese and
' GetNomeGiorno turn month and weekday numbers into Italian names, report any exception through
' VisualizzazioneMessaggi.MSG_ERR, and return an empty string when no case matches.
Imports ElriTor

Partial Public Class V025_CommonDataSelector
    Inherits System.Windows.Forms.Form

#Region "variabili"

    ''' <summary>
    ''' The setter assigns _valore and refreshes the display, so every assignment through VALORE
    ''' updates the labels and buttons.
    ''' </summary>
    Private Property VALORE() As Date
        Get
            Return _valore
        End Get
        Set(ByVal value As Date)
            _valore = value
            _lblDisplayData.Text = CStr(value.Day) & " " & GetNomeMese(value.Month) & " " & CStr(value.Year)
            _lblGiornoSettimana.ForeColor = IIf(value.DayOfWeek = DayOfWeek.Sunday, Color.Red, Color.White)
            ' DayOfWeek runs from 0 for Sunday to 6 for Saturday, and GetNomeGiorno uses the same
            ' numbering.
            _lblGiornoSettimana.Text = GetNomeGiorno(value.DayOfWeek)
            AggiornaGiorno()
            AggiornaMese()
            ' The four year buttons are relabeled only when none of them shows the new year. For a
            ' year Y outside the window, the captions become Y-1, Y, Y+1 and Y+2. A year already
            ' on a button leaves the window unchanged.
            If _btnAnno1.Text <> VALORE.Year _
                    And _btnAnno2.Text <> VALORE.Year _
                    And _btnAnno3.Text <> VALORE.Year _
                    And _btnAnno4.Text <> VALORE.Year Then
                _btnAnno1.Text = CStr(VALORE.Year - 1)
                _btnAnno2.Text = CStr(VALORE.Year - 0)
                _btnAnno3.Text = CStr(VALORE.Year + 1)
                _btnAnno4.Text = CStr(VALORE.Year + 2)
            End If
            ' The year captions are settled before AggiornaAnno is called.
            AggiornaAnno()
        End Set
    End Property

#End Region

#Region "metodi"

    Private Function GetNomeMese(ByVal numero As Byte) As String
        Dim _ritorno As String = ""
        Try

            ' Only 1 to 12 match, and any other number leaves the empty string.
            Select Case numero
                Case 1
                    _ritorno = "Gennaio"
                Case 2
                    _ritorno = "Febbraio"
                Case 3
                    _ritorno = "Marzo"
                Case 4
                    _ritorno = "Aprile"
                Case 5
                    _ritorno = "Maggio"
                Case 6
                    _ritorno = "Giugno"
                Case 7
                    _ritorno = "Luglio"
                Case 8
                    _ritorno = "Agosto"
                Case 9
                    _ritorno = "Settembre"
                Case 10
                    _ritorno = "Ottobre"
                Case 11
                    _ritorno = "Novembre"
                Case 12
                    _ritorno = "Dicembre"
            End Select

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

        Return _ritorno
    End Function

    Private Function GetNomeGiorno(ByVal numero As Byte) As String
        Dim _ritorno As String = ""
        Try

            ' Case 0 is Sunday, following DayOfWeek numbering.
            Select Case numero
                Case 1
                    _ritorno = "Lunedì"
                Case 2
                    _ritorno = "Martedì"
                Case 3
                    _ritorno = "Mercoledì"
                Case 4
                    _ritorno = "Giovedi"
                Case 5
                    _ritorno = "Venerdì"
                Case 6
                    _ritorno = "Sabato"
                Case 0
                    _ritorno = "Domenica"
            End Select

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

        Return _ritorno
    End Function

#End Region

End Class
