' A Windows Forms user control whose fields hold its designer-declared labels, timer, picture box
' and numeric keypad, along with colour settings, a date range, group navigation state, a button
' table buffer and source-table values. It exposes six events for a hosting form to handle. The
' constructor builds the designer layout.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A180_MapTouch
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit disposal (disposing True) releases the components container, so a
        ' finalizer call leaves managed objects untouched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so the control and its children are always released.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new instance to a
    ''' field moves those handlers to it.
    ''' </summary>
    Friend WithEvents _lblLED_OGGI As System.Windows.Forms.Label
    Friend WithEvents _timerOGGI As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents _pbp_T07 As ElriTor.PictureBoxPlus
    Friend WithEvents _lblTEST As system.windows.forms.label

    Private Const NOMEFORM As String = "A180_MapTouch"

    Private colore_predefinito As Color = Color.Purple
    Private colore_selezionato As Color = Color.Red
    Private colore_nonselezionato As Color = Color.Black

    ''' <summary>
    ''' Now is evaluated per instance at construction, so all three dates start equal, including
    ''' time of day.
    ''' </summary>
    Private _dataAttuale As Date = Now
    Private _prenotazioniDAL As Date = Now
    Private _prenotazioniAL As Date = Now

    Private _modalitaProgrammazione As Boolean = False

    'GESTIONE GRUPPI
    Private _DT_GruppiTouch As DataTable = Nothing
    ''' <summary>
    ''' Byte limits both group values to 0–255, and both start at 0.
    ''' </summary>
    Private _gruppoPredefinito As Byte = 0      'GRUPPO PRINCIPALE DI AVVIO
    Private _gruppoVisualizzato As Byte = 0     'GRUPPO PRINCIPALE VISUALIZZATO ATTUALMENTE
    ''' <summary>
    ''' An upper bound of 30 gives 31 slots, indices 0 to 30.
    ''' </summary>
    Private _matriceGruppi(30) As String        'MEMORIZZA I VARI GRUPPI PASSANDO DALL'UNO ALL'ALTRO

    'READ & UPDATE LOCALE CONTROLLO TOUCH
    Private _buffer_DT_PulsantiTouch As DataTable = Nothing

    'VARIABILI DI INVIO RICHIESTE GATETOUCH
    Private _modalitaTotaleConti As Boolean = False
    Friend WithEvents _tastNum As ElriTor.TastierinoNumericoNEW
    ''' <summary>
    ''' Unassigned, these start at 0D and False.
    ''' </summary>
    Private _bufferTastierino As Decimal
    Private _bufferAnnulloTastierino As Boolean
    Private _tavoloSorgente As String = ""
    Private _statoTavoloSorgente As Integer = 0
    Private _personeTavoloSorgente As Integer = 0


#Region "EVENTI"

    ''' <summary>
    ''' Each event has its own delegate type, which fixes the handler signature a subscriber must
    ''' match.
    ''' </summary>
    Public Event MAPTOUCH_Chiudi As MAPTOUCH_ChiudiEventHandler
    Public Event MAPTOUCH_Seleziona_Conto As MAPTOUCH_Seleziona_ContoEventHandler
    Public Event MAPTOUCH_Reset_Conto As MAPTOUCH_Reset_ContoEventHandler
    Public Event MAPTOUCH_Stampa_preconto As MAPTOUCH_Stampa_precontoEventHandler
    Public Event MAPTOUCH_Seleziona_Cliente As MAPTOUCH_Seleziona_ClienteEventHandler
    Public Event MAPTOUCH_Richiesta_Login As MAPTOUCH_Richiesta_LoginEventHandler

#End Region

    ''' <summary>
    ''' InitializeComponent must run before any other code uses the designer fields.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
