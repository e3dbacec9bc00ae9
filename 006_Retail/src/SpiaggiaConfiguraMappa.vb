' Provides a window for editing a beach map: it loads the map control's layout and sector grids,
' lets the user pick which kind of object a click inserts, and saves both grids on confirmation.
' The constructor runs a fixed sequence: create the XML settings reader, apply border style, read
' the screen resolution, size and place every control from XML scaled to that resolution, load the
' texts, then load the map. Radio buttons only set the map control's insertion mode or row; the
' map control does the drawing and saving. A timer re-reads the resolution, and the _schermo
' resolution-change event repeats the layout pass.
Option Strict Off

Imports ElriTor


Public Class SpiaggiaConfiguraMappa


#Region "COSTANTI DECLARATIONs"

    ''' <summary>
    ''' Zero is the success value of the ByRef error codes used below; the methods compare against
    ''' the literal 0 rather than this constant.
    ''' </summary>
    Private Const NESSUN_ERRORE As Integer = 0


    '@@OLD constant values for Transactionentities
    Private Const MSGPREFX As String = "0604"

#End Region


#Region "PRIVATE CLASS"

    ''' <summary>
    ''' Reads the form's XML settings file and is created in the constructor before Init and
    ''' RidisegnaForm, which both query it with XPath.
    ''' </summary>
    Private _handFileXml As SostitutoHandlerXml
    ''' <summary>
    ''' One ToolTip is shared by all configured controls and is disposed in the Disposed handler.
    ''' </summary>
    Private _toolTip As New ToolTip()

#End Region


    '@@ OLD STANDARD DECLARATION
#Region "PRIVATE VARIABLES NORMAL"

    ''' <summary>
    ''' Declared WithEvents so a resolution change it raises reaches
    ''' _schermo_ChangedScreenResolution.
    ''' </summary>
    Friend WithEvents _schermo As Schermo

#End Region


    '@@OLD metodi base obsoleti:: cls / getFocus / setForm
#Region "METODI COMUNI A TUTTE LE FUNZIONI"

#Region "GENERIC"
    ''' <summary>
    ''' Forces a full collection and waits for finalizers. Any exception is reported only through
    ''' perrCode = -1, which FormClosed turns into an error message.
    ''' </summary>
    Private Sub CleanGC(ByRef perrCode As Int16)
        Try
            GC.Collect()
            GC.WaitForPendingFinalizers()
        Catch ex As Exception
            perrCode = -1
        End Try
    End Sub
    Private Sub Clear(ByVal startObject As Object, Optional clean As Boolean = True)
        If clean Then OLD_FUNCTION.ClearInput(Me)
        startObject.Focus()
    End Sub
    ''' <summary>
    ''' Stores the caller and the MDI container. When a container is given, the form becomes its MDI
    ''' child and is shown.
    ''' </summary>
    Private Sub SetForms(ByVal caller As Form, ByVal fcontainer As Form)
        Try
            Me._formCaller = caller
            Me._mdiContainer = fcontainer
            If Not IsNothing(Me._mdiContainer) Then
                Me.MdiParent = Me._mdiContainer
                Me.Visible = True
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot), True)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Applies one control's position, size, optional image, tooltip and enabled state. Each value
    ''' is read from the XML node whose nome attribute equals the given name. Numeric values go
    ''' through Double.Parse, so a missing or non-numeric node throws, and the exception propagates
    ''' to RidisegnaForm's handler.
    ''' </summary>
    Private Sub ConfiguraControllo(ByVal controllo As Windows.Forms.Control, ByVal nome As String, ByVal immagine As String)
        Dim me_tooltip As ToolTip = Me._toolTip

        '@@ posizionamento
        controllo.Location = New System.Drawing.Point(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(Me._handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/x/text()")), Me._schermo.Schermo), OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(Me._handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/y/text()")), Me._schermo.Schermo))

        '@@ dimensionamento 
        controllo.Size = New System.Drawing.Size(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(Me._handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/width/text()")), Me._schermo.Schermo), OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(Me._handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/height/text()")), Me._schermo.Schermo))

        'map icon
        If Not immagine.Equals("") Then
            ' The old image is kept and disposed only after the new one is assigned, so the
            ' control never shows a disposed bitmap. This branch casts the control to Button.
            Dim vecchiaImmagine As Image = CType(controllo, Button).Image
            CType(controllo, Button).Image = Image.FromFile(OLD_FUNCTION.MakePathForImage(immagine, Me._schermo.Schermo))
            If Not vecchiaImmagine Is Nothing Then vecchiaImmagine.Dispose()
        End If

        ' tooltip
        me_tooltip.SetToolTip(controllo, Me._handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/tooltip/text()"))

        ' validazione
        controllo.Enabled = CBool(Me._handFileXml.GetValue("//controllo[@nome='" & nome & "']/@valid"))
    End Sub

    ''' <summary>
    ''' Sizes the form from the visuali node, centres it, and configures every child control in a
    ''' fixed order. If any read or parse fails, the controls configured so far keep their new
    ''' layout, the rest keep their old one, and errCode becomes -1.
    ''' </summary>
    Private Sub RidisegnaForm(ByRef errCode As Int16, ByVal resolution As Values.Risoluzione)
        Try
            ' Layout is suspended so the many size and location changes don't each trigger a
            ' layout pass. The Finally block always resumes it, even after a failure.
            Me.SuspendLayout()

            '@@ dimensionamento 
            Me.Size = New System.Drawing.Size(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(Me._handFileXml.GetValue("//parametri/visuali[@nome='SpiaggiaConfiguraMappa']/width/text()")), Me._schermo.Schermo), OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(Me._handFileXml.GetValue("//parametri/visuali[@nome='SpiaggiaConfiguraMappa']/height/text()")), Me._schermo.Schermo))

            ' posizionamento al centro dello schermo
            Me.CenterToScreen()

            '@@ configurazione dei controlli figli
            ConfiguraControllo(Me._rdbSito, "_rdbSito", Me._handFileXml.GetValue("//parametri/controlli/controllo[@nome='_rdbSito']/image/text()"))
            ConfiguraControllo(Me._rdbCabina, "_rdbCabina", Me._handFileXml.GetValue("//parametri/controlli/controllo[@nome='_rdbCabina']/image/text()"))
            ConfiguraControllo(Me._rdbOmbrellone, "_rdbOmbrellone", Me._handFileXml.GetValue("//parametri/controlli/controllo[@nome='_rdbOmbrellone']/image/text()"))
            ConfiguraControllo(Me._rdbStrada, "_rdbStrada", Me._handFileXml.GetValue("//parametri/controlli/controllo[@nome='_rdbStrada']/image/text()"))
            ConfiguraControllo(Me._rdbCancella, "_rdbCancella", Me._handFileXml.GetValue("//parametri/controlli/controllo[@nome='_rdbCancella']/image/text()"))
            ConfiguraControllo(Me._bnSalva, "_bnSalva", Me._handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnSalva']/image/text()"))
            ConfiguraControllo(Me._ctrMappa, "_ctrMappa", Me._handFileXml.GetValue("//parametri/controlli/controllo[@nome='_ctrMappa']/image/text()"))
            ConfiguraControllo(Me._bnAnnulla, "_bnAnnulla", Me._handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnAnnulla']/image/text()"))
            ConfiguraControllo(Me._rdbSettore5, "_rdbSettore5", Me._handFileXml.GetValue("//parametri/controlli/controllo[@nome='_rdbSettore5']/image/text()"))
            ConfiguraControllo(Me._rdbSettore4, "_rdbSettore4", Me._handFileXml.GetValue("//parametri/controlli/controllo[@nome='_rdbSettore4']/image/text()"))
            ConfiguraControllo(Me._rdbSettore3, "_rdbSettore3", Me._handFileXml.GetValue("//parametri/controlli/controllo[@nome='_rdbSettore3']/image/text()"))
            ConfiguraControllo(Me._rdbSettore2, "_rdbSettore2", Me._handFileXml.GetValue("//parametri/controlli/controllo[@nome='_rdbSettore2']/image/text()"))
            ConfiguraControllo(Me._rdbSettore1, "_rdbSettore1", Me._handFileXml.GetValue("//parametri/controlli/controllo[@nome='_rdbSettore1']/image/text()"))

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot)
            errCode = -1
        Finally
            Me.ResumeLayout() ' fine lavorazione form
        End Try
    End Sub

#End Region

#Region "FUNZIONI COMUNI"

    ''' <summary>
    ''' Only tested for Nothing in FormClosed. MDI parenting is done through SetForms.
    ''' </summary>
    Private _mdiContainer As A010_Principale
    Private _formCaller As Form

    Private _ds As DataSet
    Private _da As SqlClient.SqlDataAdapter
    Private _conn As SqlClient.SqlConnection

    ''' <summary>
    ''' Set only by the three-argument constructor, after the base constructor has finished.
    ''' </summary>
    Private _modOperate As Values.Modality

#End Region

#Region "COSTRUTTORE"

    ''' <summary>
    ''' Any exception in this sequence is shown once, and the remaining steps are skipped.
    ''' </summary>
    Public Sub New(ByVal caller As Form, Optional ByVal fcontainer As Form = Nothing)

        Dim errCode As Int16

        Try

            errCode = 0

            Me._ds = New DataSet()
            Me._schermo = New Schermo()

            ' Chiamata richiesta da Progettazione form Windows.
            Me.InitializeComponent()


            ' INIT PARAM XML
            Me._handFileXml = New SostitutoHandlerXml("..\..\Configs\SpiaggiaConfiguraMappa.xml")

            ' Inizializzazioni varie
            Me.Init(errCode)
            ' The caller is stored only when Init succeeded. If it failed, _formCaller stays
            ' Nothing, so saving will not reload the caller's map.
            Select Case errCode : Case 0 : Me._formCaller = caller : Case Else : VisualizzazioneMessaggi.MSG_ERR(ERROR_ON_INIT, True) : End Select

            ' lettura risoluzione schermo preferita
            Me._schermo.getRisoluzioneSchermo()
            ' Reset so an Init failure doesn't also appear as a redraw failure.
            errCode = 0
            ' Layout needs the resolution read on the line above, because every coordinate is
            ' scaled by _schermo.Schermo.
            Me.RidisegnaForm(errCode, Me._schermo.Schermo)
            Select Case errCode : Case 0 : Case Else : VisualizzazioneMessaggi.MSG_ERR(ERROR_ON_RIDISEGNA_FORM, True) : End Select

            ' caricamento Testi nel form
            Me.CaricaTesti()
            Me._ctrMappa.modalitaVisualizzazioneNumeri = True
            Me._ctrMappa.caricaMatriceMappa()
            Me._ctrMappa.caricaMatriceSettori()

            ' The starting insertion mode is the same value the _rdbCancella option sets.
            Me._ctrMappa.modalitaInserimento = -100

            ' With the global flag off, objects are always inserted in row 0 and the row selector
            ' stays hidden. With it on, insertion starts at row 1 and the selector is shown.
            If Not _VG_IXNEDOR_NumerazioneOggettiMappaConFile Then
                Me._ctrMappa.FILA_INSERIMENTO_OGGETTO = 0
                Me._grbFila.Visible = False
            Else
                Me._ctrMappa.FILA_INSERIMENTO_OGGETTO = 1
                Me._grbFila.Visible = True
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot), True)
        End Try
    End Sub
#End Region


#Region "FUNZIONI PROPRIE DELLA FORM"

    ''' <summary>
    ''' Fills each caption from _DG using a fixed key. A failing lookup stops at that control,
    ''' leaving later captions as designed, and the error is shown.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = _DG("06040001")
                ._rdbSito.Text = _DG("06040002")
                ._rdbCabina.Text = _DG("06040003")
                ._rdbOmbrellone.Text = _DG("06040004")
                ._rdbStrada.Text = _DG("06040005")
                ._rdbCancella.Text = _DG("06040006")
                ._bnSalva.Text = _DG("06040007")
                ._bnAnnulla.Text = _DG("06040008")
                ._rdbSettore5.Text = _DG("06040009")
                ._rdbSettore4.Text = _DG("06040010")
                ._rdbSettore3.Text = _DG("06040011")
                ._rdbSettore2.Text = _DG("06040012")
                ._rdbSettore1.Text = _DG("06040013")
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot), True)
        End Try
    End Sub

    ''' <summary>
    ''' Delegates everything to the two-argument constructor, then records the operating mode.
    ''' </summary>
    Public Sub New(ByVal caller As Form, ByVal container As Form, ByVal use As Values.Modality)
        Me.New(caller, container)
        Try
            Me._modOperate = use
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot), True)
        End Try
    End Sub

#End Region

#Region "FUNZIONI PER IL LAYOUT"

    ''' <summary>
    ''' Reads the resizable attribute as a strict boolean. Boolean.Parse accepts only "True" or
    ''' "False", ignoring case, so any other text sets errCode to -1 and leaves the border
    ''' unchanged.
    ''' </summary>
    Private Sub Init(ByRef errCode As Int16)

        Try

            ''@@ disegno della form
            Dim __is_resizable As Boolean = Boolean.Parse(Me._handFileXml.GetValue("//parametri/visuali[@nome='SpiaggiaConfiguraMappa']/@resizable"))
            If Not __is_resizable Then Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow


        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot)
            errCode = -1
        End Try

    End Sub

    ''' <summary>
    ''' Stores the new resolution before redrawing, because RidisegnaForm and ConfiguraControllo
    ''' scale every value by _schermo.Schermo.
    ''' </summary>
    Private Sub _schermo_ChangedScreenResolution(ByVal sender As Object, ByVal args As ChangedScreenResolutionEventArgs) Handles _schermo.ChangedScreenResolution

        Try
            Dim errCode As Int16 = 0

            '@@ a cambiamento risoluzione...

            ' ridimensiono i controlli 
            Me._schermo.Schermo = args.NewResolution

            RidisegnaForm(errCode, Me._schermo.Schermo)
            Select Case errCode : Case 0 : Case Else : VisualizzazioneMessaggi.MSG_ERR(ERROR_ON_RIDISEGNA_FORM, True) : End Select

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot), True)
        End Try

    End Sub

    ''' <summary>
    ''' Each tick re-reads the screen resolution through the same call the constructor makes before
    ''' the first layout.
    ''' </summary>
    Private Sub orologio_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles orologio.Tick
        Me._schermo.getRisoluzioneSchermo()
    End Sub

#End Region

#Region "FUNZIONI PER L'INTERFACCIA"

#Region "TASTI RAPIDI"

#End Region

#End Region

#Region "GESTIONE EVENTI"

#Region "EVENTI FORM"

    ''' <summary>
    ''' The user is asked to confirm closing only when some TextBox or ComboBox has text. A negative
    ''' answer cancels the close.
    ''' </summary>
    Private Sub SpiaggiaConfiguraMappa_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            If Me.CheckSomeTextIsNotEmpty Then
                If Not VisualizzazioneMessaggi.MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING, True) Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot), True)
        End Try
    End Sub

    ''' <summary>
    ''' The error from CleanGC is turned into an exception so the shared handler below traces and
    ''' displays it.
    ''' </summary>
    Private Sub SpiaggiaConfiguraMappa_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            If Not Me._mdiContainer Is Nothing Then
            End If
            Dim err As Int16 = 0
            Me.CleanGC(err)
            If err <> 0 Then Throw New Exception(Libreria_Impostazioni.ERROR_CLEAR_HM)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot), True)
        End Try
    End Sub

    Private Sub SpiaggiaConfiguraMappa_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Me._toolTip.Dispose()
    End Sub

    ''' <summary>
    ''' With no text entered the form closes at once. Otherwise the confirmation question is shown
    ''' first.
    ''' </summary>
    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            If Me.CheckSomeTextIsNotEmpty Then
                If VisualizzazioneMessaggi.MSG_QUESTION(WARNINGCANCELOPERATION, True) Then Exit Sub
            Else
                Me.Close()
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot), True)
        End Try
    End Sub

    ''' <summary>
    ''' Scans top-level controls, and the children of GroupBoxes, for a TextBox or ComboBox with
    ''' text. Type names are compared as exact strings, so subclasses of those controls are not
    ''' matched. On an exception the error is shown and the function returns its default value,
    ''' False.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            'Prendo ogni controllo-figlio presente nel Form
            For Each gr_control As Windows.Forms.Control In Me.Controls
                If gr_control.GetType().ToString.Equals("System.Windows.Forms.GroupBox") Then ' se è un componente grafico groupbox (aka FieldSet)
                    For Each control As Windows.Forms.Control In gr_control.Controls
                        If control.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or control.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then 'controllo che sia il controllo cercato
                            If Not control.Text = "" Then 'controllo che non sia vuoto
                                Return True 'Trovato un controllo non vuoto esco
                            End If
                        End If
                    Next
                Else 'Altri controlli
                    For Each control As Windows.Forms.Control In Me.Controls
                        If control.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or control.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then 'controllo che sia il controllo cercato
                            If Not control.Text = "" Then 'controllo che non sia vuoto
                                Return True 'Trovato un controllo non vuoto esco
                            End If
                        End If
                    Next
                End If
            Next
            Return False
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot), True)
        End Try
    End Function

#End Region

#Region "EVENTI CONTROLLI"

    Private Sub Label28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Each option below writes one insertion-mode number into the map control, which uses it when
    ''' the map is clicked: -100 here, -1 for _rdbStrada, 10, 12 and 14 for _rdbOmbrellone,
    ''' _rdbCabina and _rdbSito, and 51 to 55 for sectors 1 to 5. Only the option becoming checked
    ''' writes, so the option being unchecked doesn't overwrite the value.
    ''' </summary>
    Private Sub _rdbCancella_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rdbCancella.CheckedChanged
        If Me._rdbCancella.Checked Then
            Me._ctrMappa.modalitaInserimento = -100
        End If
    End Sub

    Private Sub _rdbStrada_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rdbStrada.CheckedChanged
        If Me._rdbStrada.Checked Then
            Me._ctrMappa.modalitaInserimento = -1
        End If
    End Sub

    Private Sub _rdbOmbrellone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rdbOmbrellone.CheckedChanged
        If Me._rdbOmbrellone.Checked Then
            Me._ctrMappa.modalitaInserimento = 10
        End If
    End Sub

    Private Sub _rdbCabina_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rdbCabina.CheckedChanged
        If Me._rdbCabina.Checked Then
            Me._ctrMappa.modalitaInserimento = 12
        End If
    End Sub

    Private Sub _rdbSito_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rdbSito.CheckedChanged
        If Me._rdbSito.Checked Then
            Me._ctrMappa.modalitaInserimento = 14
        End If
    End Sub

    Private Sub _rdbSettore1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rdbSettore1.CheckedChanged
        If Me._rdbSettore1.Checked Then
            Me._ctrMappa.modalitaInserimento = 51
        End If
    End Sub

    Private Sub _rdbSettore2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rdbSettore2.CheckedChanged
        If Me._rdbSettore2.Checked Then
            Me._ctrMappa.modalitaInserimento = 52
        End If
    End Sub

    Private Sub _rdbSettore3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rdbSettore3.CheckedChanged
        If Me._rdbSettore3.Checked Then
            Me._ctrMappa.modalitaInserimento = 53
        End If
    End Sub

    Private Sub _rdbSettore4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rdbSettore4.CheckedChanged
        If Me._rdbSettore4.Checked Then
            Me._ctrMappa.modalitaInserimento = 54
        End If
    End Sub

    Private Sub _rdbSettore5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rdbSettore5.CheckedChanged
        If Me._rdbSettore5.Checked Then
            Me._ctrMappa.modalitaInserimento = 55
        End If
    End Sub

    ''' <summary>
    ''' Both grids are saved before the caller's map is reloaded, so the reload reads the new data.
    ''' A non-Nothing caller must be an A010_Principale for the cast to succeed.
    ''' </summary>
    Private Sub _bnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnSalva.Click
        Me._ctrMappa.salvaMatriceMappa()
        Me._ctrMappa.salvaMatriceSettori()
        If Not Me._formCaller Is Nothing Then CType(Me._formCaller, A010_Principale)._mappaIxnedor.caricaMatriceMappa()
        Me.Close()
    End Sub

    ''' <summary>
    ''' One handler serves the nine row options. The row number is the sixth character of the
    ''' control's name: for "_rdbF3", Mid(..., 6, 1) gives "3". With Option Strict Off, that text is
    ''' converted implicitly when assigned. Only single-digit rows fit this scheme.
    ''' </summary>
    Private Sub _rdbFILA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rdbF9.CheckedChanged, _rdbF8.CheckedChanged, _rdbF7.CheckedChanged, _rdbF6.CheckedChanged, _rdbF5.CheckedChanged, _rdbF4.CheckedChanged, _rdbF3.CheckedChanged, _rdbF2.CheckedChanged, _rdbF1.CheckedChanged
        Try
            If Not IsNothing(sender) Then
                Dim causingControl As String = CType(sender, Windows.Forms.Control).Name
                If causingControl <> "" Then
                    Me._ctrMappa.FILA_INSERIMENTO_OGGETTO = Mid(causingControl, 6, 1)
                End If
            End If


        Catch ex As Exception
            ' Rethrowing with Throw ex resets the exception's stack trace to this line.
            Throw ex
        End Try
    End Sub

#End Region

#End Region

End Class
