' Provides a search window for the Retail, Spiaggia, CRMRetail and Movimenti applications, with a
' search text box, a query button, an optional "Aggiungi" button and a read-only DataGrid for
' results. The constructor runs the setup in a fixed order. It first builds a column layout keyed
' to the table name and the calling application, then places the form in its MDI container with
' offsets, and sets up the rescaler and the translated texts. It then prepares an empty DataSet
' and a SQL connection string for the calling application, and decides whether "Aggiungi" is
' shown. Public properties carry the company, document and date-range values between the form and
' its caller.
Option Explicit On
Option Strict On

Imports ElriTor
Imports ElriTor.Values

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Z010_RicercaGeneralizzata
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are disposed only on an explicit dispose (disposing True); the base class is
        ' always called afterwards so the form's own handles are released.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Z010_RicercaGeneralizzata))
        Me._txtRadice = New System.Windows.Forms.TextBox
        Me._lblRadice = New System.Windows.Forms.Label
        Me._gridData = New System.Windows.Forms.DataGrid
        Me._bnQuery = New System.Windows.Forms.Button
        Me._btnAggiungi = New System.Windows.Forms.Button
        CType(Me._gridData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_txtRadice
        '
        Me._txtRadice.ForeColor = System.Drawing.Color.Black
        Me._txtRadice.Location = New System.Drawing.Point(15, 46)
        Me._txtRadice.Name = "_txtRadice"
        Me._txtRadice.Size = New System.Drawing.Size(337, 20)
        Me._txtRadice.TabIndex = 47
        '
        '_lblRadice
        '
        Me._lblRadice.ForeColor = System.Drawing.Color.White
        Me._lblRadice.Location = New System.Drawing.Point(12, 23)
        Me._lblRadice.Name = "_lblRadice"
        Me._lblRadice.Size = New System.Drawing.Size(128, 16)
        Me._lblRadice.TabIndex = 50
        Me._lblRadice.Text = "Ricerca"
        '
        '_gridData
        '
        Me._gridData.CaptionVisible = False
        Me._gridData.DataMember = ""
        Me._gridData.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me._gridData.Location = New System.Drawing.Point(15, 75)
        Me._gridData.Name = "_gridData"
        Me._gridData.ReadOnly = True
        Me._gridData.Size = New System.Drawing.Size(524, 300)
        Me._gridData.TabIndex = 49
        '
        '_bnQuery
        '
        Me._bnQuery.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnQuery.BackgroundImage = CType(resources.GetObject("_bnQuery.BackgroundImage"), System.Drawing.Image)
        Me._bnQuery.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._bnQuery.Location = New System.Drawing.Point(469, 8)
        Me._bnQuery.Name = "_bnQuery"
        Me._bnQuery.Size = New System.Drawing.Size(70, 60)
        Me._bnQuery.TabIndex = 48
        Me._bnQuery.UseVisualStyleBackColor = False
        '
        '_btnAggiungi
        '
        Me._btnAggiungi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnAggiungi.Location = New System.Drawing.Point(358, 37)
        Me._btnAggiungi.Name = "_btnAggiungi"
        Me._btnAggiungi.Size = New System.Drawing.Size(105, 31)
        Me._btnAggiungi.TabIndex = 51
        Me._btnAggiungi.Text = "Aggiungi"
        Me._btnAggiungi.UseVisualStyleBackColor = False
        '
        'Z010_RicercaGeneralizzata
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(552, 390)
        Me.Controls.Add(Me._btnAggiungi)
        Me.Controls.Add(Me._txtRadice)
        Me.Controls.Add(Me._lblRadice)
        Me.Controls.Add(Me._gridData)
        Me.Controls.Add(Me._bnQuery)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._gridData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _txtRadice As System.Windows.Forms.TextBox
    Friend WithEvents _lblRadice As System.Windows.Forms.Label
    ''' <summary>
    ''' The grid shows a table's columns through the single table style built in FormattaGriglia or
    ''' FormattaGrigliaSpiaggia; that style applies only when the bound DataTable's name equals the
    ''' style's MappingName.
    ''' </summary>
    Friend WithEvents _gridData As System.Windows.Forms.DataGrid
    Friend WithEvents _bnQuery As System.Windows.Forms.Button
    Friend WithEvents _btnAggiungi As System.Windows.Forms.Button

#Region " New form funcionality sub-routine "
    'Inserire sempre le costanti per la gestione dell'errore completa e i riferimenti alle librerie di terze parti tra 
    'il blocco precedente ed il commento sottostante altrimenti si distruggono le due regioni generate automaticamente

#Region "Inserimento Field Personalizzati.."

#End Region

#End Region

    'form with buttons and text variable
    Private Const NOMEFORM As String = "Z010_RicercaGeneralizzata"

    '1 variabile per gestione riscala form
    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm = Nothing

    '2 variabili per inserimento form in contenitore MDI
    Private Const MSGPREFX As String = "0052"
    ''' <summary>
    ''' When no MDI container is passed, the constructor forces both offsets back to 0, so they only
    ''' shift the rescaler's origin for forms hosted in an MDI parent.
    ''' </summary>
    Private _contenitoreMDI As Windows.Forms.Form = Nothing
    Private _chiamante As Object = Nothing
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

#Region " From here operations for query data..."

    ''' <summary>
    ''' Created empty in the constructor; on Mono it immediately receives an empty table named after
    ''' _nomeTabella, so the table style's MappingName matches from the start.
    ''' </summary>
    Private _ds As DataSet 'USE if returned datatable by select queryString
    Private _da As SqlClient.SqlDataAdapter
    Private _conn As SqlClient.SqlConnection 'use for datareader
    Private _nomeTabella As String 'name of datasource and mapping grid style
    ''' <summary>
    ''' Kept from the constructor's kFiltroRicerca argument; the default is an empty string.
    ''' </summary>
    Private _filtroRicerca As String 'Contiene eventuali clausole solo per ricerche che non dipendono da nomitabella
    Private _modToOpen As ModalityQuery
    Private _valueToReturn As ValueCallerToReturned
    Private _codeItemSelected As String 'use to return selected item by choise
    Private _descrizioneItemSelected As String 'use to return selected item by choise
    ''' <summary>
    ''' Starts as an empty string, while the other string fields start as Nothing until their
    ''' property is set.
    ''' </summary>
    Private _codazienda As String = ""
    Private _codDDTInterno As String
    Private _giorno As Short
    Private _mese As Short
    Private _anno As Short
    Private _codOrdine As String
    Private _dataDDT As Date
    Private _dataInizio As Date
    Private _dataFine As Date
    Private _numeroDoc As Integer
    Private _tipoDoc As String
    Private _dataDoc As String
    Private _azDDTInterno As String
    Private _tipoFiltroPerRicercaComposti As Integer = 0
    ''' <summary>
    ''' Overwritten in the constructor before connessioneParametrica reads it; Retail is only the
    ''' value seen before that point.
    ''' </summary>
    Private _applicativoChiamante As Applicativo = Applicativo.Retail
#End Region


    ''' <summary>
    ''' Every setup step runs in one Try, so an exception in any step is reported through MSG_ERR
    ''' and the remaining steps are skipped, leaving the form partly initialised. The caller is read
    ''' later through its runtime type name when deciding whether "Aggiungi" is shown.
    ''' </summary>
    Sub New(ByVal chiamante As Object, _
            Optional ByVal contenitoreMDI As Windows.Forms.Form = Nothing, _
            Optional ByVal offsetMDIX As Decimal = 0, Optional ByVal offsetMDIY As Decimal = 0, _
            Optional ByVal nomeTabella As String = "", _
            Optional ByVal valueToReturned As ValueCallerToReturned = Nothing, _
            Optional ByVal modalita As ModalityQuery = Nothing, _
            Optional ByVal kFiltroRicerca As String = "", Optional ByVal appChiamante As Applicativo = Applicativo.Retail)

        ' This call is required by the Windows Form Designer.
        Try
            InitializeComponent()
            'GRIGLIA
            Select Case appChiamante
                ' Chooses the column layout from appChiamante. There is no Case Else, so any other
                ' Applicativo value leaves the grid with no table style.
                Case Applicativo.Retail
                    Call FormattaGriglia(nomeTabella)
                    ' the beach's bookings and agreements searches (SpiaggiaPrenotazioni, SpiaggiaConvenzioni)
                Case Applicativo.Spiaggia, Applicativo.CRMRetail, Applicativo.Movimenti
                    Call FormattaGrigliaSpiaggia(nomeTabella)
            End Select
            ' Mono's DataGrid scrolls to a clicked column when the columns fill its width exactly, as 105 + 380
            ' do, though it shows no scroll bar to take the scroll (it throws): one pixel less of row header.
            If Type.GetType("Mono.Runtime") IsNot Nothing Then _gridData.RowHeaderWidth -= 1
            'richiamante
            _chiamante = chiamante
            'su quale form MDI inserirmi
            _contenitoreMDI = contenitoreMDI
            'offset con cui vengo visualizzato nella MDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            ' The 558 by 414 outer size set here is passed again as the last two arguments of the
            ' rescaler below, so the two must be changed together.
            With Me
                'altezza e larghezza form
                .Width = 558
                .Height = 414
                'setta font del form
                .Font = New System.Drawing.Font(.Font.FontFamily, CType(8.25D, Single), .Font.Style)
                'centra il form a video
                .Location = New Point(233, 162)
                'porta il form nel giusto MDI
                If Not IsNothing(._contenitoreMDI) Then
                    ' Becoming an MDI child keeps the offsets as given, and the rescaler adds them
                    ' to the title height and border width. For example, offsetMDIY 20 gives a top
                    ' offset of _VG_SCALING_titoloHeightFTW + 20.
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0 : ._offsetMDIY = 0
                End If
            End With
            'se necessario gestisci il riscalaggio del form, altrimenti commenta questa porzione di codice

            'nota: il form scala partendo da un offset (_VG_Scaling_titoloHeightFTW e _VG_Scaling_bordoWidthFTW) 
            'in pixel passato in ingresso.
            Me._CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(CType(Me, System.Windows.Forms.Control), _
                                                                            1024, 768, _
                                                                            (CType(ElriTor.Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, Decimal)), _
                                                                            (CType(ElriTor.Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, Decimal)), _
                                                                            ElriTor.Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
                                                                            ElriTor.Libreria_Impostazioni._VG_SCALING_offsetFonts, _
                                                                            ElriTor.Libreria_Impostazioni._VG_SCALING_antisbordo, _
                                                                            558, 414)
            'icona bottoni
            Call Me.CaricaImmagini()
            'lingua di visualizzazione
            Call Me.CaricaTesti()
            'gestione degli errori, setting permanente
            If _VG_errMode = 144 Then
            End If
            'inizializza  loader data
            Me._ds = New DataSet
            ' Until the first search the grid shows an empty result, as a search that finds nothing leaves it (Mono's DataGrid bound to nothing throws when it loses the focus)
            If Type.GetType("Mono.Runtime") IsNot Nothing Then _ds.Tables.Add(nomeTabella).DefaultView.AllowNew = False : _gridData.DataSource = _ds.Tables(0)
            ' Must be assigned before connessioneParametrica, which reads this field. The grid
            ' formatting above uses the parameter directly instead.
            Me._applicativoChiamante = appChiamante
            'istanzia la connessione
            Me._conn = New SqlClient.SqlConnection
            ' The connection object is only created and given its connection string here; nothing
            ' in this class opens it.
            Call connessioneParametrica()

            ' When modalita is omitted it arrives as Nothing, which for an enum is its zero value,
            ' and it is compared as such below.
            Me._modToOpen = modalita
            Me._nomeTabella = nomeTabella
            Me._valueToReturn = valueToReturned
            Me._filtroRicerca = kFiltroRicerca

            ' "Aggiungi" is shown only for FORNITORI, MARCHE, BANCHE and AGENZIE, only outside
            ' LettoreCodiceAzienda mode, and only when the caller is not that table's own form.
            ' Example: nomeTabella "MARCHE" opened from an A034_Marche instance stays hidden,
            ' while the same table opened from any other form shows the button.
            Me._btnAggiungi.Visible = False
            If Me._modToOpen <> ModalityQuery.LettoreCodiceAzienda Then
                If Me._nomeTabella = "FORNITORI" Then
                    ' Reads the caller's type name, so chiamante must not be Nothing when the
                    ' table is one of these four.
                    If Not (Me._chiamante.GetType.Name = "A040_Fornitori") Then
                        Me._btnAggiungi.Visible = True
                    End If
                ElseIf Me._nomeTabella = "MARCHE" Then
                    If Not (Me._chiamante.GetType.Name = "A034_Marche") Then
                        Me._btnAggiungi.Visible = True
                    End If
                ElseIf Me._nomeTabella = "BANCHE" Then
                    If Not (Me._chiamante.GetType.Name = "A060_Banche") Then
                        Me._btnAggiungi.Visible = True
                    End If
                ElseIf Me._nomeTabella = "AGENZIE" Then
                    If Not (Me._chiamante.GetType.Name = "A065_Agenzie") Then
                        Me._btnAggiungi.Visible = True
                    End If
                End If
            End If
        Catch ex As Exception
            ' The True argument and the trace built from _VG_errRoot and _VG_errMode are passed
            ' the same way by every handler in this form.
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#Region " Local routine "

    'Caricamento icone e immagini sui bottoni
    Private Sub CaricaImmagini()
        Try
            'pulsanti
            With Me
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    'Caricamento etichette del form nella lingua selezionata dall'utente
    Private Sub CaricaTesti()
        Try
            ' Every text key starts with "0052", the same value as MSGPREFX. The title is prefixed
            ' with three spaces before the translated text.
            With Me
                'titolo della form
                .Text = "   " & _DG("00520001")
                'label
                ._lblRadice.Text = _DG("00520002")
                'buttons
                ._bnQuery.Text = _DG("00520003")
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            'Personalizza operazioni in chiusura
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Relies on the constructor having created _CLSrescaleForm. A False result from Clean_GC is
    ''' turned into an exception so that it is reported through the same MSG_ERR path.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            'dispose del rescaler se utilizzato
            Me._CLSrescaleForm.Dispose() : Me._CLSrescaleForm = Nothing
            If Not (GestioneMemoria.Clean_GC()) Then Throw New Exception(Libreria_Impostazioni.ERROR_CLEAR_HM)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#Region " Proprieta per reperire il codice, la descrizione dell'item e l'azienda selezionata"

    ''' <summary>
    ''' The properties are plain read/write wrappers over their fields. The caller can set them
    ''' before showing the form or read them after it closes.
    ''' </summary>
    Public Property Azienda() As String
        Get
            Return _codazienda
        End Get
        Set(ByVal value As String)
            _codazienda = value
        End Set
    End Property

    Public Property DDTInterno() As String
        Get
            Return _codDDTInterno
        End Get
        Set(ByVal value As String)
            _codDDTInterno = value
        End Set
    End Property

    ''' <summary>
    ''' Giorno, Mese and Anno are Short values that stay 0 until assigned.
    ''' </summary>
    Public Property Giorno() As Int16
        Get
            Return _giorno
        End Get
        Set(ByVal value As Int16)
            _giorno = value
        End Set
    End Property

    Public Property Mese() As Int16
        Get
            Return _mese
        End Get
        Set(ByVal value As Int16)
            _mese = value
        End Set
    End Property

    Public Property Anno() As Int16
        Get
            Return _anno
        End Get
        Set(ByVal value As Int16)
            _anno = value
        End Set
    End Property

    ''' <summary>
    ''' DataInizio and DataFine hold the default Date value until the caller sets them.
    ''' </summary>
    Public Property DataInizio() As DateTime
        Get
            Return _dataInizio
        End Get
        Set(ByVal value As DateTime)
            _dataInizio = value
        End Set
    End Property

    Public Property azDDTInterno() As String
        Get
            Return _azDDTInterno
        End Get
        Set(ByVal value As String)
            _azDDTInterno = value
        End Set
    End Property

    Public Property DataFine() As DateTime
        Get
            Return _dataFine
        End Get
        Set(ByVal value As DateTime)
            _dataFine = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to 0 through its field initialiser when never set.
    ''' </summary>
    Public Property TipoFiltroPerRicercaComposti() As Integer
        Get
            Return _tipoFiltroPerRicercaComposti
        End Get
        Set(ByVal value As Integer)
            _tipoFiltroPerRicercaComposti = value
        End Set
    End Property

#End Region

#End Region

#Region " Stringa di connessione parametrica "

    ''' <summary>
    ''' Spiaggia, CRMRetail and Movimenti all share the Spiaggia connection string. Any other
    ''' Applicativo value leaves the connection string unchanged. The Nothing check re-creates the
    ''' connection only if it is missing.
    ''' </summary>
    Private Sub connessioneParametrica()
        Select Case _applicativoChiamante
            Case Applicativo.Retail
                If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
                _conn.ConnectionString = getStringConnection(Applicativo.Retail)
            Case Applicativo.Spiaggia, Applicativo.CRMRetail, Applicativo.Movimenti
                If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
                _conn.ConnectionString = getStringConnection(Applicativo.Spiaggia)
        End Select
    End Sub

#End Region

#Region " Format DataGrid"

    ''' <summary>
    ''' Builds one DataGridTableStyle whose MappingName is the table name NT, then adds one column
    ''' per field for that table. Names are matched exactly, so an unlisted name, including the
    ''' empty default, falls into the final two-column layout.
    ''' </summary>
    Private Sub FormattaGriglia(ByVal NT As String)
        Try
            Dim objTableStyle As DataGridTableStyle
            objTableStyle = New DataGridTableStyle()
            With objTableStyle
                .MappingName = NT
                StileGrigliaGeneralizzato(objTableStyle)
            End With
            ' Headers come from _DG keys in the 0052 range, so their language follows the user's
            ' setting.
            If NT = "ORDINIRICEVUTI" Then
                Call AddCol(objTableStyle, 150, "CODORDINE", _DG("00520543"))
                Call AddCol(objTableStyle, 100, "NUMEROORDINE", _DG("00520544"))
                Call AddCol(objTableStyle, 100, "CODAZIENDA", _DG("00520545"))
                Call AddCol(objTableStyle, 120, "DATAORDINE", _DG("00520546"))
            ElseIf NT = "DDT_ORDINI_INTERNI" Then
                Call AddCol(objTableStyle, 150, "CODDDT", _DG("00520547"))
                Call AddCol(objTableStyle, 150, "CODORDINE", _DG("00520548"))
                Call AddCol(objTableStyle, 120, "DATA", _DG("00520549"))
            ElseIf NT = "DDT_EMESSI" Or NT = "FATTURE_EMESSE" Or NT = "RICEVUTE" Or NT = "U88_PATENTINO" Or _
            NT = "VENDITECARTEVALORI" Or NT = "CORRISPETTIVONONRISCOSSO" Or NT = "SCONTRINOPARLANTE" Or NT = "ATTESTATI EMESSI" Then
                ' This branch covers every document table in the condition above, including
                ' "ATTESTATI EMESSI", whose name contains a space, with one shared layout of
                ' number, document type and date.
                Call AddCol(objTableStyle, 100, "NUMERO", _DG("00520550"))
                Call AddCol(objTableStyle, 245, "DOCTYPE", _DG("00520551"))
                Call AddCol(objTableStyle, 120, "DATA", _DG("00520552"))
            ElseIf NT = "SCONTRINI" Then
                Call AddCol(objTableStyle, 130, "CODICE", _DG("00520553"))
                Call AddCol(objTableStyle, 130, "NUMERO", _DG("00520554"))
                Call AddCol(objTableStyle, 130, "DATA", _DG("00520555"))
                Call AddCol(objTableStyle, 130, "POSTAZIONE", _DG("00520556"))
            ElseIf NT = "BACKUPDB" Then
                Call AddCol(objTableStyle, 105, "CODICE", _DG("00520557"))
                Call AddCol(objTableStyle, 190, "TIPOLOGIA", _DG("00520558"))
                Call AddCol(objTableStyle, 190, "PERIODICITA", _DG("00520559"))
            ElseIf NT = "ARTICOLI" Or NT = "ARTICOLI FIGLI" Then
                ' CODICE is given width 0 here and in ARTICOLIFORNITORI, unlike the other tables,
                ' where it is 105 wide. Its header still comes from GetDescColonnaCodice for the
                ' table.
                Call AddCol(objTableStyle, 0, "CODICE", GetDescColonnaCodice(Applicativo.Retail, NT))
                Call AddCol(objTableStyle, 65, "CODFOR", _DG("00520560"))
                Call AddCol(objTableStyle, 285, "DENOMINAZIONE", _DG("00520561"))
                Call AddCol(objTableStyle, 115, "BARCODE", _DG("00520562"))
            ElseIf NT = "ARTICOLI_EDICOLA" Then
                ' The DATAPUBBLICAZIONE header is the literal "DATA", not a translated key, so it
                ' does not follow the language setting.
                Call AddCol(objTableStyle, 100, "DATAPUBBLICAZIONE", "DATA")
                Call AddCol(objTableStyle, 230, "TITOLO", _DG("00520563"))
                Call AddCol(objTableStyle, 80, "BARCODE", _DG("00520564"))
                Call AddCol(objTableStyle, 55, "BARCODEUSCITA", _DG("00520565"))
            ElseIf NT = "PRODOTTI" Then
                Call AddCol(objTableStyle, 65, "CODFOR", _DG("00520566"))
                Call AddCol(objTableStyle, 230, "DENOMINAZIONE", _DG("00520567"))
                Call AddCol(objTableStyle, 80, "BARCODE", _DG("00520568"))
                Call AddCol(objTableStyle, 55, "BARCODEUSCITA", _DG("00520569"))
            ElseIf NT = "ARTICOLIFORNITORI" Then
                Call AddCol(objTableStyle, 0, "CODICE", GetDescColonnaCodice(Applicativo.Retail, NT))
                Call AddCol(objTableStyle, 105, "CODFOR", _DG("00520570"))
                Call AddCol(objTableStyle, 380, "DENOMINAZIONE", _DG("00520571"))
            ElseIf NT = "FORNITORI" Then
                Call AddCol(objTableStyle, 105, "CODICE", GetDescColonnaCodice(Applicativo.Retail, NT))
                Call AddCol(objTableStyle, 235, "DENOMINAZIONE", _DG("00520541"))
                Call AddCol(objTableStyle, 250, "NOMEBREVE", _DG("00520542"))
            Else
                ' Fallback layout: 105 + 380 = 485 pixels of columns. This is the exact-fit width
                ' the Mono row-header adjustment in the constructor refers to.
                Call AddCol(objTableStyle, 105, "CODICE", GetDescColonnaCodice(Applicativo.Retail, NT))
                Call AddCol(objTableStyle, 380, "DENOMINAZIONE", _DG("00520541"))
            End If
            ' Clearing first keeps one style per MappingName; the DataGrid's style collection
            ' rejects a second style with a name already present.
            _gridData.TableStyles.Clear()
            _gridData.TableStyles.Add(objTableStyle)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' The same pattern as FormattaGriglia, used for the Spiaggia, CRMRetail and Movimenti callers.
    ''' IMPEGNI adds start and end dates, at 105 + 180 + 100 + 100 = 485 pixels, the same total as
    ''' the default layout.
    ''' </summary>
    Private Sub FormattaGrigliaSpiaggia(ByVal NT As String)
        Try
            Dim objTableStyle As DataGridTableStyle
            objTableStyle = New DataGridTableStyle()
            With objTableStyle
                .MappingName = NT
                StileGrigliaGeneralizzato(objTableStyle)
            End With
            If NT = "IMPEGNI" Then
                ' The code-column header is always looked up for Applicativo.Spiaggia, even when
                ' the caller is CRMRetail or Movimenti.
                Call AddCol(objTableStyle, 105, "CODICE", GetDescColonnaCodice(Applicativo.Spiaggia, NT))
                Call AddCol(objTableStyle, 180, "DENOMINAZIONE", _DG("00520572"))
                Call AddCol(objTableStyle, 100, "DATAINIZIO", _DG("00520573"))
                Call AddCol(objTableStyle, 100, "DATAFINE", _DG("00520574"))
            Else
                Call AddCol(objTableStyle, 105, "CODICE", GetDescColonnaCodice(Applicativo.Spiaggia, NT))
                Call AddCol(objTableStyle, 380, "DENOMINAZIONE", _DG("00520575"))
            End If
            ' As in FormattaGriglia, clearing first avoids a duplicate MappingName in the grid's
            ' style collection.
            _gridData.TableStyles.Clear()
            _gridData.TableStyles.Add(objTableStyle)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

End Class
