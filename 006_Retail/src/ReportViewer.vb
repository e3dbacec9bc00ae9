' Windows Forms window that hosts a Crystal Reports viewer filling the whole client area, and
' holds every input a report may need. The constructor fixes which report to show and reads the
' connection settings from AppParameters. It also creates a fresh ReportDocument and
' MIVODORDataSet. Callers then pass filters, codes, dates and document data through write-only
' properties that only store values in private fields. Loading the form hands control to
' caricaForm, and closing it forces a garbage collection and restores the working directory
' captured at construction.
Imports CrystalDecisions.CrystalReports.Engine 'Per report Crystal
Imports CrystalDecisions.Shared 'Per le informazioni di connessione al database
Imports System.Data.SqlClient
Imports System.IO
Imports ElriTor

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ReportViewer
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' InitializeComponent never assigns components, so it stays Nothing here and this branch
        ' is skipped. The viewer is still disposed, because it sits in Controls and the base Form
        ' disposes its child controls.
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        ' Runs whether or not disposing is true, so the base form always releases its handle and
        ' child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'E' possibile modificarla in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.crptViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.SuspendLayout()
        '
        'crptViewer
        '
        Me.crptViewer.ActiveViewIndex = -1
        Me.crptViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.crptViewer.DisplayGroupTree = False
        Me.crptViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crptViewer.Location = New System.Drawing.Point(0, 0)
        Me.crptViewer.Name = "crptViewer"
        Me.crptViewer.SelectionFormula = ""
        Me.crptViewer.Size = New System.Drawing.Size(698, 553)
        Me.crptViewer.TabIndex = 0
        Me.crptViewer.ViewTimeSelectionFormula = ""
        '
        'ReportViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(698, 553)
        Me.Controls.Add(Me.crptViewer)
        Me.Name = "ReportViewer"
        Me.Text = "ReportViewer"
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' Docked with Fill and added to Controls in InitializeComponent, so it resizes with the form.
    ''' ActiveViewIndex starts at -1 until a report source is bound.
    ''' </summary>
    Friend WithEvents crptViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer

    'Dichiarazione variabili
    Private Const NESSUN_ERRORE As Integer = 0
    Private Const MSGPREFX As String = "0051"

    ''' <summary>
    ''' Built in the constructor from a relative path beginning with "..\..", so where the settings
    ''' file is found depends on the path it is resolved against.
    ''' </summary>
    Private _handFileXmlApp As SostitutoHandlerXml
    ''' <summary>
    ''' Set once in the constructor from the report argument. It decides which report this form
    ''' instance is for and cannot be changed afterwards.
    ''' </summary>
    Private _reportToView As Values.Report
    ''' <summary>
    ''' A new ReportDocument is created for each form instance in the constructor, so report state
    ''' is not shared between viewers.
    ''' </summary>
    Private _report As ReportDocument
    Private _dsMivoDor As MIVODORDataSet

    ''' <summary>
    ''' Connection fields are filled only in the constructor. The form has no other way to change
    ''' server, database, user or password after construction.
    ''' </summary>
    Private _conn As SqlConnection
    Private _bufferTableNames() As String
    Private _bufferTableNames_ALL() As String
    Private _server As String
    Private _database As String
    Private _uid As String
    Private _pwd As String
    Private _ragioneSociale As String
    Private _azienda As String
    Private _cliente As String
    Private _numeroDocumento As String
    Private _dataDocumento As String
    ''' <summary>
    ''' Both dates start at DateTime's default of 1 January 0001 until DataInizioVendita or
    ''' DataFineVendita assigns them.
    ''' </summary>
    Private _dataInizioVenditaArticoli As DateTime
    Private _dataFineVenditaArticoli As DateTime
    Private _tipologia_cliente As String = ""

    Private _datiDDT As Values.DatiDDT

    Private _codSettore As String
    Private _codGruppo As String
    Private _codCategoria As String
    Private _codProdotto As String
    Private _codPostazione As String
    Private _codCliente As String
    Private _codtipocliente As String
    Private _is_tipologia_cliente As Boolean = False
    ''' <summary>
    ''' Integer mode values default to 0 here and in _filtra_giacenze and _modalitaGiacenza, so a
    ''' caller that never sets them gets mode 0.
    ''' </summary>
    Private _filtri_cliente As Integer = 0
    Private _codFornitore As String
    Private _codOperatore As String
    Private _codReparto As String
    Private _codAliquotaIva As String
    Private _codTurno As String
    Private _codScontrino As String
    Private _codMarca As String
    Private _codListino As String
    Private _codFidelity As String = ""
    ''' <summary>
    ''' Starts at -1 and changes only through idImpronta. A caller that never sets it leaves -1, not
    ''' 0.
    ''' </summary>
    Private _idImpronta As Integer = -1
    Private _descProdotto As String
    ''' <summary>
    ''' Assigning Nothing to a Decimal gives 0D, so both stock fields start at zero. An unset value
    ''' therefore cannot be told apart from a real zero.
    ''' </summary>
    Private _primaGiacenza As Decimal = Nothing
    Private _ultimaGiacenza As Decimal = Nothing
    Private _suddivisePer As String
    Private _suddividi_vendite As Boolean
    Private _filtra_giacenze As Integer = 0
    Private _modalitaGiacenza As Integer = 0
    Private _datiDocumentoGenerico As Values.DatiReportDocumentoGenerico
    Private _datiDDTEMESSO As Values.DatiReportDDT_EMESSI
    Private _datiFATTURAEMESSA As Values.DatiReportFATTURE_EMESSE
    Private _datiCARTAVALORIEMESSA As Values.DatiReportCARTE_VALORI_EMESSE
    Private _datiU88PATENTINO As Values.DatiReportU88_PATENTINO
    Private _datiU88PATENTINOORDINIINTERNI As Values.DatiReportU88_PATENTINOORDINIINTERNI
    Private _datiRICEVUTEFISCALI As Values.DatiReportRICEVUTEFISCALI
    Private _datiFATTUREDIFFERITESEMPLIFICATE As Values.DatiReportFATTURADIFFERITASEMPLIFICATA
    Private _datiFATTUREDIFFERITEDETTAGLIATE As Values.DatiReportFATTURADIFFERITADETTAGLIATA
    Private _datiU88DATAFAX As Values.DatiReportU88DataFax
    Private _datiREPORTBUONIPASTO As Values.DatiReportBuoniPasto
    Private _datiAttestatoVenditaEmesso As Values.DatiReportATTESTATOVENDITAEMESSO
    Private _codiceOrdinePerXLS As String

    ''' <summary>
    ''' The fidelity print range defaults to empty client bounds, one copy and type 0 until the
    ''' stampaFidelity properties change them.
    ''' </summary>
    Private _stampaFidelityDalCliente As String = ""
    Private _stampaFidelityAlCliente As String = ""
    Private _stampaFidelityNumero As Integer = 1
    Private _stampaFidelityTipologia As Integer = 0

    Private dirProgetto As String = "" 'serve x sovrascrivere la directory di default che c'è nel report
    ''' <summary>
    ''' Both flags default to False and change only through modalitaSecondaria and
    ''' modalitaSecondaria_all.
    ''' </summary>
    Private _modalitaSecondaria As Boolean = False
    Private _modalitaSecondaria_all As Boolean = False

#Region "Crystal Report"

    ''' <summary>
    ''' Forces a full collection and then blocks until pending finalizers have run, so objects such
    ''' as report documents released before the call are finalized first. On success perrCode keeps
    ''' whatever value the caller passed in, so the caller must preset it. Any exception is
    ''' swallowed and reported only as -1.
    ''' </summary>
    Private Sub CleanGC(ByRef perrCode As Short)
        Try
            GC.Collect()
            GC.WaitForPendingFinalizers()

        Catch ex As Exception
            ' The only value written here. Example: the caller starts with 0, the call throws, and
            ' the caller sees -1, which differs from NESSUN_ERRORE.
            perrCode = -1
        End Try
    End Sub

#End Region
#Region "Proprieta"
    ''' <summary>
    ''' Every property in this region is write-only and simply stores its value. Assignments are
    ''' expected between construction and display, because Load runs when the form is first shown.
    ''' </summary>
    Public WriteOnly Property DatiU88DataFax() As Values.DatiReportU88DataFax
        Set(ByVal value As Values.DatiReportU88DataFax)
            Me._datiU88DATAFAX = value
        End Set
    End Property
    Public WriteOnly Property DatiReportBuoniPasto() As Values.DatiReportBuoniPasto
        Set(ByVal value As Values.DatiReportBuoniPasto)
            Me._datiREPORTBUONIPASTO = value
        End Set
    End Property
    Public WriteOnly Property DatiCARTAVALORIEmessa() As Values.DatiReportCARTE_VALORI_EMESSE
        Set(ByVal value As Values.DatiReportCARTE_VALORI_EMESSE)
            Me._datiCARTAVALORIEMESSA = value
        End Set
    End Property
    Public WriteOnly Property DatiU88PATENTINO() As Values.DatiReportU88_PATENTINO
        Set(ByVal value As Values.DatiReportU88_PATENTINO)
            Me._datiU88PATENTINO = value
        End Set
    End Property
    Public WriteOnly Property DatiU88PATENTINOORDINIINTERNI() As Values.DatiReportU88_PATENTINOORDINIINTERNI
        Set(ByVal value As Values.DatiReportU88_PATENTINOORDINIINTERNI)
            Me._datiU88PATENTINOORDINIINTERNI = value
        End Set
    End Property
    Public WriteOnly Property DatiRICEVUTAFISCALE() As Values.DatiReportRICEVUTEFISCALI
        Set(ByVal value As Values.DatiReportRICEVUTEFISCALI)
            Me._datiRICEVUTEFISCALI = value
        End Set
    End Property


    ''' <summary>
    ''' The constructor sets _azienda to an empty string, so this setter takes effect only when
    ''' called after New.
    ''' </summary>
    Public WriteOnly Property Azienda() As String
        Set(ByVal value As String)
            Me._azienda = value
        End Set
    End Property
    Public WriteOnly Property Cliente() As String
        Set(ByVal value As String)
            Me._cliente = value
        End Set
    End Property

    Public WriteOnly Property NumeroDocumento() As String
        Set(ByVal value As String)
            Me._numeroDocumento = value
        End Set
    End Property

    Public WriteOnly Property DataDocumento() As String
        Set(ByVal value As String)
            Me._dataDocumento = value
        End Set
    End Property
    Public WriteOnly Property DataInizioVendita() As Date
        Set(ByVal value As Date)
            Me._dataInizioVenditaArticoli = value
        End Set
    End Property
    Public WriteOnly Property DataFineVendita() As Date
        Set(ByVal value As Date)
            Me._dataFineVenditaArticoli = value
        End Set
    End Property

    Public WriteOnly Property codSettore() As String
        Set(ByVal value As String)
            Me._codSettore = value
        End Set
    End Property
    Public WriteOnly Property codGruppo() As String
        Set(ByVal value As String)
            Me._codGruppo = value
        End Set
    End Property
    Public WriteOnly Property codCategoria() As String
        Set(ByVal value As String)
            Me._codCategoria = value
        End Set
    End Property
    Public WriteOnly Property codProdotto() As String
        Set(ByVal value As String)
            Me._codProdotto = value
        End Set
    End Property

    Public WriteOnly Property codPostazione() As String
        Set(ByVal value As String)
            Me._codPostazione = value
        End Set
    End Property
    Public WriteOnly Property codCliente() As String
        Set(ByVal value As String)
            Me._codCliente = value
        End Set
    End Property
    Public WriteOnly Property codtipoCliente() As String
        Set(ByVal value As String)
            Me._codtipocliente = value
        End Set
    End Property
    ''' <summary>
    ''' Stored separately from codtipoCliente, so the flag and the code are set independently.
    ''' </summary>
    Public WriteOnly Property istipoCliente() As Boolean
        Set(ByVal value As Boolean)
            Me._is_tipologia_cliente = value
        End Set
    End Property
    Public WriteOnly Property filtroCliente() As Integer
        Set(ByVal value As Integer)
            Me._filtri_cliente = value
        End Set
    End Property
    Public WriteOnly Property codFornitore() As String
        Set(ByVal value As String)
            Me._codFornitore = value
        End Set
    End Property

    Public WriteOnly Property codOperatore() As String
        Set(ByVal value As String)
            Me._codOperatore = value
        End Set
    End Property
    Public WriteOnly Property codReparto() As String
        Set(ByVal value As String)
            Me._codReparto = value
        End Set
    End Property
    Public WriteOnly Property codAliquotaiva() As String
        Set(ByVal value As String)
            Me._codAliquotaIva = value
        End Set
    End Property
    Public WriteOnly Property codTurno() As String
        Set(ByVal value As String)
            Me._codTurno = value
        End Set
    End Property
    Public WriteOnly Property codScontrino() As String
        Set(ByVal value As String)
            Me._codScontrino = value
        End Set
    End Property

    Public WriteOnly Property descProdotto() As String
        Set(ByVal value As String)
            Me._descProdotto = value
        End Set
    End Property
    Public WriteOnly Property codMarca() As String
        Set(ByVal value As String)
            Me._codMarca = value
        End Set
    End Property
    Public WriteOnly Property codListino() As String
        Set(ByVal value As String)
            Me._codListino = value
        End Set
    End Property
    Public WriteOnly Property codFidelity() As String
        Set(ByVal value As String)
            Me._codFidelity = value
        End Set
    End Property
    Public WriteOnly Property idImpronta() As Int32
        Set(ByVal value As Int32)
            Me._idImpronta = value
        End Set
    End Property
    Public WriteOnly Property suddivisePer() As String
        Set(ByVal value As String)
            Me._suddivisePer = value
        End Set
    End Property
    Public WriteOnly Property suddividivendite() As Boolean
        Set(ByVal value As Boolean)
            Me._suddividi_vendite = value
        End Set
    End Property

    Public WriteOnly Property filtraGiacenze() As Integer
        Set(ByVal value As Integer)
            Me._filtra_giacenze = value
        End Set
    End Property

    Public WriteOnly Property giacenzeTipoCalcolo() As Integer
        Set(ByVal value As Integer)
            Me._modalitaGiacenza = value
        End Set
    End Property
    Public WriteOnly Property DatiDocumentoGenerico() As Values.DatiReportDocumentoGenerico
        Set(ByVal value As Values.DatiReportDocumentoGenerico)
            Me._datiDocumentoGenerico = value
        End Set
    End Property
    ''' <summary>
    ''' Copies the listed members one by one into _datiDDT instead of replacing the whole value. Any
    ''' member of value not named below is not carried over.
    ''' </summary>
    Public WriteOnly Property DatiDDT() As Values.DatiDDT
        Set(ByVal value As Values.DatiDDT)
            ' The sender's company name, address, postal code, city and province come first,
            ' followed by the transport document header.
            Me._datiDDT.ragSocMittente = value.ragSocMittente
            Me._datiDDT.indirizzoMittente = value.indirizzoMittente
            Me._datiDDT.CAPMittente = value.CAPMittente
            Me._datiDDT.cittaMittente = value.cittaMittente
            Me._datiDDT.provinciaMittente = value.provinciaMittente
            Me._datiDDT.docTrasportoHeader = value.docTrasportoHeader


            ' Issuing company data, then destination company data.
            Me._datiDDT.intestazioneAzienda = value.intestazioneAzienda
            Me._datiDDT.indirizzoAzienda = value.indirizzoAzienda
            Me._datiDDT.comuneAzienda = value.comuneAzienda
            Me._datiDDT.codiceAzienda = value.codiceAzienda
            Me._datiDDT.partitaIvaAzienda = value.partitaIvaAzienda

            Me._datiDDT.intestazioneAziendaDest = value.intestazioneAziendaDest
            Me._datiDDT.indirizzoAziendaDest = value.indirizzoAziendaDest
            Me._datiDDT.comuneAziendaDest = value.comuneAziendaDest


            ' Totals and identifying data of the document follow. The gross, net and discount
            ' totals are copied as given and not recomputed.
            Me._datiDDT.qtaEvasaInUdmRiord = value.qtaEvasaInUdmRiord

            Me._datiDDT.totLordo = value.totLordo
            Me._datiDDT.totNetto = value.totNetto
            Me._datiDDT.totSconto = value.totSconto

            Me._datiDDT.destinatario = value.destinatario
            Me._datiDDT.codOrdine = value.codOrdine
            Me._datiDDT.data = value.data
            Me._datiDDT.codiceDDT = value.codiceDDT


        End Set
    End Property

    Public WriteOnly Property DatiDDTEmesso() As Values.DatiReportDDT_EMESSI
        Set(ByVal value As Values.DatiReportDDT_EMESSI)
            Me._datiDDTEMESSO = value
        End Set
    End Property
    Public WriteOnly Property DatiFATTURAEmessa() As Values.DatiReportFATTURE_EMESSE
        Set(ByVal value As Values.DatiReportFATTURE_EMESSE)
            Me._datiFATTURAEMESSA = value
        End Set
    End Property
    Public WriteOnly Property DatiAttestatoVenditaEmesso() As Values.DatiReportATTESTATOVENDITAEMESSO
        Set(ByVal value As Values.DatiReportATTESTATOVENDITAEMESSO)
            Me._datiAttestatoVenditaEmesso = value
        End Set
    End Property
    Public WriteOnly Property DatiFatturaDifferitaSemplificata() As Values.DatiReportFATTURADIFFERITASEMPLIFICATA
        Set(ByVal value As Values.DatiReportFATTURADIFFERITASEMPLIFICATA)
            Me._datiFATTUREDIFFERITESEMPLIFICATE = value
        End Set
    End Property
    Public WriteOnly Property DatiFatturaDifferitadettagliata() As Values.DatiReportFATTURADIFFERITADETTAGLIATA
        Set(ByVal value As Values.DatiReportFATTURADIFFERITADETTAGLIATA)
            Me._datiFATTUREDIFFERITEDETTAGLIATE = value
        End Set
    End Property
    Public WriteOnly Property CodiceOrdinePerXLS() As String
        Set(ByVal value As String)
            Me._codiceOrdinePerXLS = value
        End Set
    End Property

    Public WriteOnly Property stampaFidelityDalCliente() As String
        Set(ByVal value As String)
            Me._stampaFidelityDalCliente = value
        End Set
    End Property

    Public WriteOnly Property stampaFidelityAlCliente() As String
        Set(ByVal value As String)
            Me._stampaFidelityAlCliente = value
        End Set
    End Property


    Public WriteOnly Property stampaFidelityNumero() As Integer
        Set(ByVal value As Integer)
            Me._stampaFidelityNumero = value
        End Set
    End Property

    Public WriteOnly Property stampaFidelityTipologia() As Integer
        Set(ByVal value As Integer)
            Me._stampaFidelityTipologia = value
        End Set
    End Property

    Public WriteOnly Property modalitaSecondaria() As Boolean
        Set(ByVal value As Boolean)
            Me._modalitaSecondaria = value
        End Set
    End Property

    Public WriteOnly Property modalitaSecondaria_all() As Boolean
        Set(ByVal value As Boolean)
            Me._modalitaSecondaria_all = value
        End Set
    End Property

#End Region

#Region "Costruttore"

    ''' <summary>
    ''' applicativo defaults to RETAIL. Only IXNEDOR changes anything, and only the database name.
    ''' </summary>
    Public Sub New(ByVal report As Values.Report, Optional ByVal applicativo As Values.Applicativo = Values.Applicativo.RETAIL)

        ' Captured before InitializeComponent and before anything else in the form can run.
        ' FormClosed later restores this directory as the process working directory.
        dirProgetto = System.IO.Directory.GetCurrentDirectory()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _handFileXmlApp = New SostitutoHandlerXml("..\..\Configs\Impostazioni.xml")

        ' The server always comes from AppParameters, whatever applicativo is passed.
        _server = AppParameters.Server
        ' For IXNEDOR the database name is fixed, but server, user and password still come from
        ' AppParameters.
        If applicativo = Values.Applicativo.IXNEDOR Then
            _database = "IxnedorDB"
        Else
            _database = AppParameters.Database
        End If
        ' User and password always come from AppParameters for both applicativo values.
        _uid = AppParameters.Utente
        _pwd = AppParameters.Password
        _report = New ReportDocument
        _dsMivoDor = New MIVODORDataSet
        ' The company name is taken from AppParameters.Proprietario and cannot be set by any
        ' property here.
        _ragioneSociale = AppParameters.Proprietario
        _azienda = ""
        ' Stored last. Nothing in the constructor uses report, so its only effect is to fix
        ' _reportToView.
        _reportToView = report
    End Sub


#End Region

    ''' <summary>
    ''' Cleans up after the viewer closes. A failed collection raises an error that is logged and
    ''' shown, and in that case the saved working directory is not restored.
    ''' </summary>
    Private Sub ReportViewer_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' Must start at NESSUN_ERRORE (0), because CleanGC writes the code only on failure.
            Dim Stato As Short = 0

            CleanGC(Stato)
            ' Example: when CleanGC catches an exception, Stato becomes -1, which is not 0. The
            ' throw then sends control straight to the Catch below, skipping the directory
            ' restore.
            If Stato <> NESSUN_ERRORE Then
                Throw New Exception(Libreria_Impostazioni.ERROR_CLEAR_HM)
            Else 'ripristino la 'dir' predefinita del progetto
                ' Resets the process-wide current directory to the value captured in the
                ' constructor. Relative paths resolved after the form closes then behave as they
                ' did before it opened.
                Directory.SetCurrentDirectory(dirProgetto)
            End If
        Catch ex As Exception
            ' Catches both the forced error above and any failure from SetCurrentDirectory, and
            ' reports them through the shared error tracing and message routines instead of
            ' letting them escape the close event.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Load fires on first display, so any field that caricaForm reads must already be set through
    ''' the properties before Show or ShowDialog is called.
    ''' </summary>
    Private Sub ReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.caricaForm()
    End Sub
End Class
