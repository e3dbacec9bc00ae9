' Designer part of a Windows Forms user control that declares its child labels, a panel and a
' timer, keeps a SQL connection field and a settings object, and exposes two events that the
' hosting form handles. Dispose releases the component container before the base control runs its
' own cleanup.
Imports ElriTor

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A017_VenditaLibera
    Inherits System.Windows.Forms.UserControl

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the partial class attach directly to these
    ''' controls' events.
    ''' </summary>
    Friend WithEvents _lblArt15 As System.Windows.Forms.Label
    Friend WithEvents _pan12 As System.Windows.Forms.Panel
    Friend WithEvents _lblIva12 As System.Windows.Forms.Label
    Friend WithEvents _lblArt12 As System.Windows.Forms.Label
    Friend WithEvents _temporizzatoreCancella As System.Windows.Forms.Timer

  ' ============================================================================
  ' COSTANTI
  ' ============================================================================
  Private Const NOMEFORM As String = "A017_VenditaLibera"
  Private Const MSGPREFX As String = ""

  Private _conn As SqlClient.SqlConnection

  Private Imp As Libreria_Impostazioni._SG_impostazioniOperatorePostazione

#Region "Events"
  ' ============================================================================
  ' REQUEST VENDITA
  ' ============================================================================
  Public Event richiestaVendita As richiestaVenditaEventHandler

  ' ============================================================================
  ' REQUEST SET FOCUS PARENT
  ' ============================================================================
  Public Event restituisciFocus As restituisciFocusEventHandler
#End Region

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, not from finalization, and
        ' components is Nothing until assigned, so both checks guard the call.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs last, after the child components have been released.
        MyBase.Dispose(disposing)
    End Sub

End Class
