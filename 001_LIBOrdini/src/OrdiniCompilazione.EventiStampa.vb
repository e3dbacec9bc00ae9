' Declares the delegate signatures the control uses to tell its host about print and report button
' clicks, and turns a click on the U88 Pat button into the matching event carrying the chosen
' date. Outside DEBUG builds, exceptions thrown by handlers are caught and shown as error
' messages.
Imports ElriTor.GestioneErrori
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.Libreria_Impostazioni

Partial Public Class OrdiniCompilazione
    Inherits System.Windows.Forms.UserControl

#Region " Eventi "
    Public Delegate Sub onClickBnStampaEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Handlers also receive the fax receipt date and an urgency flag.
    ''' </summary>
    Public Delegate Sub onClickBnU88DataFaxEventHandler(ByVal sender As Object, ByVal e As System.EventArgs, _
                                                        ByVal dataricezione As Date, ByVal urgente As Boolean)
    Public Delegate Sub onClickBnReportTabacchiEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub onClickBnReportValoriBollatiEventHandler(ByVal sender As Object, ByVal e As System.EventArgs, _
                                                                 ByVal data As Date)
    Public Delegate Sub onClickBnReportU88PatEventHandler(ByVal sender As Object, ByVal e As System.EventArgs, _
                                                          ByVal data As Date)
#End Region

#Region " Methods "

    ''' <summary>
    ''' Gestione del click sul bottone Report U88 Patologici
    ''' </summary>
    Private Sub _bnU88Pat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnU88Pat.Click

#If Not DEBUG Then
        ' In DEBUG builds this Try is left out, so handler exceptions reach the debugger.
        Try
#End If
        ' The date passed on is the creation date picker's current value.
        RaiseEvent onClickBnReportU88Pat(Me, e, _dtpDataCreazione.Value)
#If Not DEBUG Then
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
#End If

    End Sub
#End Region

End Class
