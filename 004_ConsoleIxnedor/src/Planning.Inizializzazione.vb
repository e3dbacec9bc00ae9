' Defines the setup half of the Planning user control: the displayed year, first month, object
' code and outgoing-items flag, plus properties that redraw the calendar or state view when they
' change. The constructor builds the screen descriptor and the XML configuration handler, redraws
' the form for the current resolution, and then shows the calendar starting at the current month.
' The two ConfiguraControllo overloads read each control's position, size, text, tooltip and
' enabled flag from that XML file, scaling coordinates through adattaPerRisoluzione for the
' detected screen.
Option Explicit On 
Imports ElriTor

Partial Public Class Planning
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Tooltip text given to disabled controls by the panel overload of ConfiguraControllo.
    ''' </summary>
    Private BOTTONEDISABILITATO As String = Libreria_Impostazioni._DG("90060501")


    Private _annoVisualizzato As Integer = Date.Now.Year
    ''' <summary>
    ''' Mesi is zero-based here, so March (Month 3) is stored as 2.
    ''' </summary>
    Private _primoMeseVisualizzato As Mesi = Date.Now.Month - 1

    Private _codiceOggetto As Int32 = 0

    Private _visualizzaUscenti As Boolean = False

    'configurazione da applicare al planning
    Public Property PrimoMese() As Integer
        Get
            ' Converts back to the 1-based month, so a stored 2 is returned as 3.
            Return CType(_primoMeseVisualizzato + 1, Integer)
        End Get
        Set(ByVal value As Integer)
            ' The calendar is rebuilt from the new first month before the state display is
            ' refreshed.
            _primoMeseVisualizzato = CType(value - 1, Mesi)
            Me.aggiornaCalendario(_primoMeseVisualizzato)
            Me.aggiornaVisualizzazioneStato()
        End Set
    End Property

    Public Property CodiceOggetto() As Int32
        Get
            Return _codiceOggetto
        End Get
        Set(ByVal value As Int32)
            _codiceOggetto = value
            ' Changing the object resets the view to the current year before refreshing.
            Me._annoVisualizzato = Now.Year
            Me.aggiornaVisualizzazioneStato()
        End Set
    End Property

    Public Property Visibile() As Boolean
        Get
            Return Me.Visible
        End Get
        Set(ByVal value As Boolean)
            ' The event is raised only on a real change, so assigning the same value does nothing.
            If value <> Me.Visible Then
                Me.Visible = value
                RaiseEvent PlanningVisibleChanged(Me, New System.EventArgs)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Only stores the flag and does not refresh, so the change appears at the next redraw.
    ''' </summary>
    Public WriteOnly Property VisualizzaUscenti() As Boolean
        Set(ByVal value As Boolean)
            _visualizzaUscenti = value
        End Set
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Try
            InitializeComponent()
            ' The screen descriptor and XML handler are both created before the resolution query
            ' and RidisegnaForm run.
            _schermo = New Schermo
            '------------------------------------------------------------
            ' istanzio il gestore del file xml
            '------------------------------------------------------------
            _handFileXml = New SostitutoHandlerXml("..\..\Configs\Planning.xml")
            ' RidisegnaForm sets this code; any value other than NESSUN_ERRORE shows the general
            ' error.
            Dim errore As Short = NESSUN_ERRORE
            _schermo.getRisoluzioneSchermo()
            Me.RidisegnaForm(errore, _schermo.Schermo)
            If errore <> NESSUN_ERRORE Then
                VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
            End If

            Me.aggiornaCalendario(_primoMeseVisualizzato)

        Catch ex As Exception
            ' Construction errors are traced and shown rather than rethrown, so the control can be
            ' left partly set up.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' One ToolTip serves every configured control, so a later call replaces a control's text
    ''' instead of adding another ToolTip.
    ''' </summary>
    Private _tip As New ToolTip

    Private Sub ConfiguraControllo(ByVal controllo As Control, ByVal nome As String, ByVal immagine As String)
        Dim tip As ToolTip = _tip
        ' Each coordinate is looked up by the control's nome attribute, parsed as Double and
        ' scaled; Double.Parse throws if the node is absent or not numeric.
        controllo.Location = New Point(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/x/text()")), _schermo.Schermo), OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/y/text()")), _schermo.Schermo))
        controllo.Size = New Size(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/width/text()")), _schermo.Schermo), OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/height/text()")), _schermo.Schermo))
        If Not immagine.Equals("") Then
            ' A non-empty image name requires a Button; the previous image is disposed only after
            ' the new one is assigned.
            Dim vecchiaImmagine As System.Drawing.Image = CType(controllo, Button).Image
            CType(controllo, Button).Image = System.Drawing.Image.FromFile(OLD_FUNCTION.MakePathForImage(immagine, _schermo.Schermo))
            If vecchiaImmagine IsNot Nothing Then vecchiaImmagine.Dispose()
        End If
        controllo.Text = _handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/text/text()")
        tip.SetToolTip(controllo, _handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/tooltip/text()"))
        ' The valid attribute is searched anywhere in the document, not under parametri/controlli,
        ' and must convert to Boolean.
        controllo.Enabled = CType(_handFileXml.GetValue("//controllo[@nome='" & nome & "']/@valid"), Boolean)
    End Sub

    Private Sub ConfiguraControllo(ByVal controllo As Control, ByVal pannello As String, ByVal nome As String, ByVal immagine As String)
        Dim tip As ToolTip = _tip
        ' Same layout as the overload above, but every lookup is scoped to the named pannello.
        controllo.Location = New Point(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='" & pannello & "']/controllo[@nome='" & nome & "']/x/text()")), _schermo.Schermo), OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='" & pannello & "']/controllo[@nome='" & nome & "']/y/text()")), _schermo.Schermo))
        controllo.Size = New Size(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='" & pannello & "']/controllo[@nome='" & nome & "']/width/text()")), _schermo.Schermo), OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//pannello[@nome='" & pannello & "']/controllo[@nome='" & nome & "']/height/text()")), _schermo.Schermo))
        If Not immagine.Equals("") Then
            ' Panel images go into a PictureBox's BackgroundImage.
            CType(controllo, PictureBox).BackgroundImage = System.Drawing.Image.FromFile(OLD_FUNCTION.MakePathForImage(immagine, _schermo.Schermo))
        End If
        controllo.Text = _handFileXml.GetValue("//pannello[@nome='" & pannello & "']/controllo[@nome='" & nome & "']/text/text()")
        controllo.Enabled = CType(_handFileXml.GetValue("//controllo[@nome='" & nome & "']/@valid"), Boolean)
        ' Disabled controls show the fixed disabled text; enabled ones read their tooltip from the
        ' panel's configuration.
        If controllo.Enabled = False Then
            tip.SetToolTip(controllo, BOTTONEDISABILITATO)
        Else
            tip.SetToolTip(controllo, _handFileXml.GetValue("//parametri/pannello[@nome='" & pannello & "']/controllo[@nome='" & nome & "']/tooltip/text()"))
        End If
    End Sub

End Class
