' Declares the designer half of a touch-panel user control: a touch panel, fifteen group buttons
' plus a shift button, twelve icon picture boxes and picture boxes holding background and
' button-state images (click, red click, disabled, hover, background). Alongside the controls it
' keeps colours, two mode flags, a group table, default and displayed group indices and a 31-slot
' string array for groups. The constructor only runs designer setup, and Dispose releases the
' component container before delegating to the base control.
Imports System.Windows.Forms
Imports ElriTor

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A013_Touch
    Inherits System.Windows.Forms.UserControl

#Region " Dichiarazioni "

    Private Const NOMEFORM As String = "A013_Touch"

    ''' <summary>
    ''' Color fields left unassigned hold Color.Empty.
    ''' </summary>
    Dim colore_predefinito As Color
    Dim colore_selezionato As Color
    Dim colore_nonselezionato As Color
    Dim colore_shift_attivo As Color ' Touch Panel con nuova modalità di gestione dello shift

    Dim _modalitaProgrammazione As Boolean = False

    Dim _secondaSerie As Boolean = False

    Dim _DT_GruppiTouch As System.Data.DataTable = Nothing
    ''' <summary>
    ''' Byte indices, so they range from 0 to 255; both start at group 0.
    ''' </summary>
    Dim _gruppoPredefinito As Byte = 0
    Dim _gruppoVisualizzato As Byte = 0
    ''' <summary>
    ''' An upper bound of 30 gives 31 elements, indices 0 through 30, each starting as Nothing.
    ''' </summary>
    Dim _matriceGruppi(30) As String

    ''' <summary>
    ''' Declared WithEvents, so assigning a form instance attaches any Handles-clause handlers for
    ''' it and setting it back to Nothing detaches them.
    ''' </summary>
    Friend WithEvents frmImpostazioniPulsante As A015_Touch_GestionePulsante = Nothing

#End Region

#Region " Eventi "
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose; on the finalizer path (disposing
        ' False) other managed objects may already be collected, so they are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases so the control's own handle and child controls are
        ' released.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers in this class bind to these child controls through Handles clauses.
    ''' </summary>
    Friend WithEvents _CTRLTouch As ElriTor.PanelTouch
    Friend WithEvents _pcbClickRed As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbDisable As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbClick As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbMouseHover As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbBackground As System.Windows.Forms.PictureBox
    Friend WithEvents _picSfondo3 As System.Windows.Forms.PictureBox
    Friend WithEvents _picSfondo2 As System.Windows.Forms.PictureBox
    Friend WithEvents _picSfondo1 As System.Windows.Forms.PictureBox
    Friend WithEvents _picNoSfondo As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbICON3 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbICON2 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbICON1 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbICON0 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Declaration order here does not follow the numeric suffix of the group buttons.
    ''' </summary>
    Friend WithEvents _GRUPPO01 As ElriTor.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO02 As ElriTor.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO04 As ElriTor.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO03 As ElriTor.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO08 As ElriTor.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO07 As ElriTor.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO06 As ElriTor.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO05 As ElriTor.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _SHIFT As ElriTor.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO15 As ElriTor.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO14 As ElriTor.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO13 As ElriTor.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO12 As ElriTor.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO11 As ElriTor.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO10 As ElriTor.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO09 As ElriTor.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _pcbICON7 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbICON6 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbICON5 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbICON4 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbICON8 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbICON11 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbICON10 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbICON9 As System.Windows.Forms.PictureBox

End Class
