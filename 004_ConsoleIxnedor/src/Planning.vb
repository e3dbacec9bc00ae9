' Declares the Planning user control's fields: twelve picture boxes, four labels, a timer, two
' constants, a SQL connection, four images, a Schermo instance and two public events. Dispose
' releases the component container and then defers to the base control. Fields marked WithEvents
' can have their events bound by Handles clauses in this partial class.
Imports ElriTor
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Planning
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when disposing is True, meaning an explicit Dispose call
        ' rather than finalization. The Nothing check covers a form where no container was ever
        ' created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs in every case, whether or not components existed.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach with Handles, and the binding moves automatically if the
    ''' field is reassigned.
    ''' </summary>
    Friend WithEvents _pcbM04G04 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbM04G23 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbM04G06 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbM04G18 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbM04G07 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbM04G21 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbM04G02 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbM04G19 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbM04G05 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbM04G17 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbM04G03 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbM04G01 As System.Windows.Forms.PictureBox
    Friend WithEvents _lblMese01 As System.Windows.Forms.Label
    Friend WithEvents _lblMese02 As System.Windows.Forms.Label
    Friend WithEvents _lblMese03 As System.Windows.Forms.Label
    Friend WithEvents _lblMese04 As System.Windows.Forms.Label
    ''' <summary>
    ''' As a Windows Forms Timer, its Tick events run on the UI thread.
    ''' </summary>
    Friend WithEvents orologio As System.Windows.Forms.Timer

#Region "Costanti"
    ' ***************************************************************
    ' *                      COSTANTI                               *
    ' ***************************************************************

    Const MSGPREFX As String = "9006"
    Const NESSUN_ERRORE As Integer = 0

#End Region

#Region "Variabili"
    ' ***************************************************************
    ' *                    VARIABILI                                *
    ' ***************************************************************

    Private _handFileXml As SostitutoHandlerXml
    Private _conn As SqlConnection
    ''' <summary>
    ''' These events reach subscribers only where this class raises them with RaiseEvent.
    ''' </summary>
    Public Event PlanningVisibleChanged As dlgPlanningVisibleChanged
    Public Event PLANNING_CLICK As PLANNING_CLICKEventHandler

    ''' <summary>
    ''' WithEvents allows Schermo events to be handled here through Handles clauses.
    ''' </summary>
    Friend WithEvents _schermo As ElriTor.Schermo
    Private _immaginePictureLibera As Image
    Private _immaginePicturePrenotata As Image
    Private _immaginePictureOccupata As Image
    Private _immaginePictureUscente As Image

#End Region

End Class
