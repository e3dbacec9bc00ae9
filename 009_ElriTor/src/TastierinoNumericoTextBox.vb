''' <summary>
''' Acts as an on-screen numeric keypad that edits the text of an external TextBox supplied through
''' Valore, rather than holding a value of its own. Each digit button first calls HandInitZero so
''' that a lone leading zero is replaced, then appends its digit. The comma button appends a decimal
''' comma only when HandVirgola finds none yet. Delete and reset edit the same text, and the confirm
''' button raises tastoOkPressed so the host can read the result. Every click handler catches
''' exceptions and reports them through GestioneErrori.TraceErr and VisualizzazioneMessaggi.MSG_ERR
''' instead of letting them escape.
''' </summary>
Public Class TastierinoNumericoTextBox


#Region "Variabili Globali"

    ''' <summary>
    ''' Target box shared by every handler. It must be assigned through Valore before any button is
    ''' pressed; otherwise reading its Text throws inside the handler, and the error is reported
    ''' rather than propagated.
    ''' </summary>
    Private _txtOutput As System.Windows.Forms.TextBox

#End Region

    ''' <summary>
    ''' Exposes the target TextBox itself, not its text, so the keypad writes straight into a
    ''' control owned by the caller.
    ''' </summary>
    Public Property Valore() As System.Windows.Forms.TextBox
        Get
            Return _txtOutput
        End Get
        Set(ByVal value As System.Windows.Forms.TextBox)
            _txtOutput = value
        End Set
    End Property

    ''' <summary>
    ''' Carries no arguments, so a subscriber reads the entered text from Valore.Text.
    ''' </summary>
    Public Event tastoOkPressed()

    ''' <summary>
    ''' Reports whether the text already holds a comma. InStr is 1-based and returns 0 when the
    ''' comma is absent, so any position above 0 means it was found. Empty text short-circuits to
    ''' False.
    ''' </summary>
    Private Function HandVirgola() As Boolean
        Dim presente As Boolean = False
        Try
            If Not _txtOutput.Text.Equals("") AndAlso InStr(_txtOutput.Text, ",") > 0 Then
                presente = True
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return presente
    End Function

    ''' <summary>
    ''' Clears text made only of zeros, up to three characters, so that the next digit replaces
    ''' them. For example, "0" followed by 5 becomes "" and then "5". The text "0," has length 2 but
    ''' is not "00", so typing 5 after it gives "0,5". Longer strings are left unchanged.
    ''' </summary>
    Private Sub HandInitZero()
        Try
            Select Case _txtOutput.Text.Length
                Case 1
                    If _txtOutput.Text.Equals("0") Then
                        _txtOutput.Text = ""
                    End If
                Case 2
                    If _txtOutput.Text.Equals("00") Then
                        _txtOutput.Text = ""
                    End If
                Case 3
                    If _txtOutput.Text.Equals("000") Then
                        _txtOutput.Text = ""
                    End If
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Digit handlers all share one pattern: normalize leading zeros, then append. Pressing 0 on
    ''' "0" clears it and appends again, so the text stays "0".
    ''' </summary>
    Private Sub _bnZero_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnZero.Click
        Try
            HandInitZero()
            _txtOutput.Text = _txtOutput.Text & "0"
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnUno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnUno.Click
        Try
            HandInitZero()
            _txtOutput.Text = _txtOutput.Text & "1"
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnDue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnDue.Click
        Try
            HandInitZero()
            _txtOutput.Text = _txtOutput.Text & "2"
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnTre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnTre.Click
        Try
            HandInitZero()
            _txtOutput.Text = _txtOutput.Text & "3"
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnQuattro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnQuattro.Click
        Try
            HandInitZero()
            _txtOutput.Text = _txtOutput.Text & "4"
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnCinque_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnCinque.Click
        Try
            HandInitZero()
            _txtOutput.Text = _txtOutput.Text & "5"
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnSei_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnSei.Click
        Try
            HandInitZero()
            _txtOutput.Text = _txtOutput.Text & "6"
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnSette_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnSette.Click
        Try
            HandInitZero()
            _txtOutput.Text = _txtOutput.Text & "7"
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnOtto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnOtto.Click
        Try
            HandInitZero()
            _txtOutput.Text = _txtOutput.Text & "8"
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnNove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnNove.Click
        Try
            HandInitZero()
            _txtOutput.Text = _txtOutput.Text & "9"
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnInvio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnInvio.Click
        Try
            ' Subscribers run synchronously inside this Try, so an exception thrown by the host's
            ' handler is caught and reported here.
            RaiseEvent tastoOkPressed()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnVirgola_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnVirgola.Click
        Try
            ' Allows only a single decimal comma. On empty text the comma is appended as the first
            ' character, giving ",".
            If Not HandVirgola() Then
                _txtOutput.Text = _txtOutput.Text & ","
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnCancella_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnCancella.Click
        Try
            ' The guard is needed because on an empty string Length - 1 is -1, and Remove would
            ' throw. For example, "12,5" becomes "12,".
            If Not _txtOutput.Text.Equals("") Then
                Dim testo As String = _txtOutput.Text
                _txtOutput.Text = testo.Remove(testo.Length - 1, 1)
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnReset.Click
        Try
            ' Clears the text without raising tastoOkPressed.
            _txtOutput.Text = ""
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    End Class
