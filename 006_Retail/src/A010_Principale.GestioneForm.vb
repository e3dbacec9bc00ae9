Imports ElriTor
Imports LibreriaRegistratori

Partial Public Class A010_Principale
    Inherits System.Windows.Forms.Form

#Region "Gestione Form"

    ''' <summary>
    ''' l Pulsante per nascondere la form nella taskbar
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub _pbp_MinimizeForm_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles _pbp_MinimizeForm.Click

        Try

            Me.WindowState = FormWindowState.Minimized

        Catch ex As Exception

            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Il Pulsante per chiudere la form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub _pbp_CloseForm_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles _pbp_CloseForm.Click

        Try

            'Il codice di chiusura lo inserisco sull'evento finale di Dispose() per gestire la chiusura anche
            'in caso di 2 istanze Desktop
            Me.Close()

        Catch ex As Exception

            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

#End Region

#Region "Dispose"

    ''' <summary>
    ''' Close() from the button also lands here, so the confirmation and device shutdown run on
    ''' every way of closing the form.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try

            'evento prinicipal eper far si' che la chiusura sia in qualsisi modo gestita solo dalla form
            If Not VisualizzazioneMessaggi.MSG_QUESTION("Chiudere l'applicazione?", True) Then

                ' Cancelling keeps the form open, and leaving here skips every shutdown step
                ' below.
                e.Cancel = True
                Exit Sub

            End If

            'Disattivazione dispositivi esterni se attivi
            Try
                If _VG_SafePay_state Then

                    DISPOSITIVO_SafePay.SafePay_ProtocolStop()
                    _VG_SafePay_diagnostic = 1

                    _VG_SafePay_diagnostic = 0

                End If
            Catch ex As Exception
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            End Try

            'Detact DB aggiuntivo se attivo
            Try
                If GestioneDBSecondario.getAttachState(AppParameters.Postazione) Then
                    Dim result As Boolean = GestioneDBSecondario.setAttachDetach(AppParameters.Postazione)
                End If
            Catch ex As Exception
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            End Try

            'Ripristino dei colori di sistema
            If _VG_ASPETTO_coloriSistema Then

                GestioneColoriSistema.RipristinaColoreSistema(13)
                GestioneColoriSistema.RipristinaColoreSistema(14)

            End If

            If _VG_ASPETTO_effettoVetro Then

                GestioneColoriSistema.RipristinaVetro()

            End If

            ' This has its own handler, so a failure here is only traced and closing goes on.
            Try
                If Not IsNothing(_fingerGest) Then
                End If
            Catch ex As Exception
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            End Try

            Me.Dispose()

            ' End stops the process at once, so every cleanup step must come before this line.
            Application.Exit()
            End

        Catch ex As Exception

            ' Any failure in the steps above skips the rest of them, but the program still exits
            ' after showing the error.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Application.Exit()
            End

        End Try

    End Sub

#End Region

#Region "Utility"

    ''' <summary>
    ''' Gestisce l'azione dell'inquadramento della pagina a seconda
    ''' dei pannelli di servizio aperti
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Property AutoScrollOffset() As System.Drawing.Point
        Get

            If _panSinistro.Visible = False Then

                Return New Drawing.Point(0, 30)

            Else

                ' With the left panel visible, X = 164 + 10 = 174; Y is 30 either way. The setter
                ' discards assigned values, so the offset always follows panel visibility.
                Return New Drawing.Point(164 + 10, 30)

            End If

        End Get
        Set(ByVal Value As System.Drawing.Point)

        End Set
    End Property

#End Region

End Class
