' Lets an operator free a table on the touch map and switch the map between single and multiple
' selection. Freeing reads the selected button from _CTRLTouch and stops early if nothing is
' selected or the table is free. Otherwise, after confirmation, it raises the reset event with the
' button's label2, then looks up that table's account and closes its booking. Errors are traced
' and shown as a message rather than rethrown.
Imports ElriTor

Partial Public Class A180_MapTouch
    Inherits System.Windows.Forms.UserControl

    Public Delegate Sub MAPTOUCH_ChiudiEventHandler()
    Public Delegate Sub MAPTOUCH_Reset_ContoEventHandler(ByVal numeroConto As Long)
    Public Delegate Sub MAPTOUCH_Richiesta_LoginEventHandler()
    Public Delegate Sub MAPTOUCH_Seleziona_ClienteEventHandler(ByVal codiceCliente As String)
    Public Delegate Sub MAPTOUCH_Seleziona_ContoEventHandler(ByVal numeroConto As Long)
    Public Delegate Sub MAPTOUCH_Stampa_precontoEventHandler(ByVal numeroConto As Long)

#Region "EVENTI CONTROL"

    Private Sub _pbp_T07_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbp_T07.Click
        Try
            Dim valoreNew As MapTouch.PULSANTE
            Dim posizione As Integer = 0

            valoreNew = _CTRLTouch.GET_SELEZIONATO(posizione)

            If Not (valoreNew.selezionato) Then
                VisualizzazioneMessaggi.MSG_INFO("Selezionare il tavolo da liberare", True)
                Exit Sub
            End If

            ' A free table gets the "free" warning; a partially occupied one, like any other
            ' state, reaches the confirmation.
            Select Case valoreNew.statoTavolo
                Case MapTouch.PULSANTE.ConstStato.TAVOLO_LIBERO
                    VisualizzazioneMessaggi.MSG_INFO("Tavolo libero", True)
                    Exit Sub
            End Select

            ' Nothing is reset or closed unless the operator confirms.
            If Not (VisualizzazioneMessaggi.MSG_QUESTION("Liberare il tavolo?", True)) Then Exit Sub

            GeneraEvento_MAPTOUCH_Reset_Conto(valoreNew.label2)

            ' The account is looked up from the table's label2 after the reset event has been
            ' raised, with root and company upper-cased as in the next call.
            Dim NumeroConto As Long = Get_NumeroContoByNomeTavolo(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, valoreNew.label2)

            Concludi_Prenotazione(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, NumeroConto)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub Multiselezione(ByVal stato As Boolean)
        Try
            If stato Then
                _CTRLTouch.SELEZIONE_MULTIPLA_TRG = True
                ' Selections are cleared in both modes, so none made under the previous mode carry
                ' over.
                _CTRLTouch.DESELEZIONA_TUTTO()
                ' The label's colour shows the mode: red for multiple, lime for single.
                _lblTEST.BackColor = Color.Red
            Else
                _CTRLTouch.SELEZIONE_MULTIPLA_TRG = False
                _CTRLTouch.DESELEZIONA_TUTTO()
                _lblTEST.BackColor = Color.Lime
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

#End Region

End Class
