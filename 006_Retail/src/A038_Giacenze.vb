' Shows and edits the stock of one article, split into loose units, units inside packages and
' their total, read from and written to the database through stored procedures. The constructor
' stores the caller, the MDI container and the opening mode. The Load handler runs once, guarded
' by a flag, and uses that mode and the package flag to pick which tab pages stay and which
' loaders run. All database methods share one connection field: each opens it and hands it to
' CheckConnection in Finally. The Imposta button either writes a stock adjustment inside a
' transaction or passes the typed quantity back to the calling article form, then closes.
Imports ElriTor

Public Class A038_Giacenze : Inherits System.Windows.Forms.Form
    'classe per il ridimensionamento automatico dei controlli
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing
    'costanti prefix
    Private Const NOMEFORM As String = "A038_Giacenze"
    ''' <summary>
    ''' Matches the leading digits of every text key passed to _DG in this form.
    ''' </summary>
    Private Const MSGPREFX As String = "0033"
    'contenitori
    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing
    ''' <summary>
    ''' In article-management mode the Imposta handler casts this to A030_ArticoliAnagrafica, so in
    ''' that mode the caller must be that form type or the cast throws.
    ''' </summary>
    Private _chiamante As System.Windows.Forms.Form = Nothing
    'offset MDI
    Private _offsetMDIX As Decimal = 0
    ''' <summary>
    ''' Both offsets are added to the title height and border width given to the rescaler, and are
    ''' reset to zero in the constructor when no MDI container is passed.
    ''' </summary>
    Private _offsetMDIY As Decimal = 0
    ' 
    'DICHIARAZIONE VARIABILI APPLICATIVE
    '
    Private _codArticolo As String = ""
    ''' <summary>
    ''' One connection reused by every database method. Each method sets the connection string and
    ''' opens it, so a second Open while it is still open would throw.
    ''' </summary>
    Private _conn As SqlClient.SqlConnection
    ''' <summary>
    ''' Holds only the GIACENZECONFEZIONI table, which FillGridConfezioni clears and rebuilds on
    ''' each call.
    ''' </summary>
    Private _ds As DataSet
    Private _da As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Decides the tab layout in Load, which stored procedure FillTxtQtaInConf calls, and whether
    ''' Imposta writes to the database or to the caller.
    ''' </summary>
    Private _modOpen As ElriTor.Values.ModalityGiacenze
    ''' <summary>
    ''' When False in value or article-management mode, Load removes the three package tabs and only
    ''' the loose quantity is shown.
    ''' </summary>
    Private _isInConf As Boolean
    ''' <summary>
    ''' Temporary package id passed to the package stored procedures. It stays zero unless set
    ''' through CodeIdConfezioniTemporanee, and transfer-mode Load resets it to zero.
    ''' </summary>
    Private _codeIdTempConf As Integer = 0
    ''' <summary>
    ''' Last known loose quantity. Imposta compares the typed value with it to detect a change and
    ''' restores it when the user declines.
    ''' </summary>
    Private _qtaArticolo As Double
    ''' <summary>
    ''' Lets the body of Load run only while False. The constructor sets it False and Load sets it
    ''' True at the end.
    ''' </summary>
    Private _isInizialized As Boolean

    ''' <summary>
    ''' Stores the containers, sizes and places the form, builds the rescaler and texts, then
    ''' records the article code and mode; loading the data is left to Load.
    ''' </summary>
    Public Sub New(ByVal chiamante As System.Windows.Forms.Form, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal codiceArticolo As String, ByVal inConfezione As Boolean, ByVal modeApertura As ElriTor.Values.ModalityGiacenze)

        Try

            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()
            ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
            FormattaGriglia()

            'legge i contenitori
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 585
                .Height = 376
                ' Keeps the current font family and style but fixes the size at 8.25 points before
                ' the rescaler reads the form.
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New Point(219, 181)
                '
                'associa il form al pannello di contenimento
                '
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' With no MDI frame there is nothing to offset, so the rescaler gets only the
                    ' library title and border values.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
                '
            End With

            ' Built after size, font and MDI parent are set, with a 1024x768 reference and the
            ' same 585x376 base size given above.
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, 585, 376)
            '
            'dichiara classi di inizializzazione
            '
            CaricaImmagini()
            CaricaTesti()
            'application error mgm
            If (_VG_errMode = 144) Then

            End If
            '
            ' Azioni da compiere gestione form 
            '
            _isInizialized = False

            ' Must exist before any loader runs, because FillGridConfezioni clears its tables
            ' without a null check.
            _ds = New DataSet

            ' Selects the third tab page in designer order before Load may remove pages; the two
            ' focus calls then put the cursor in the loose-quantity box.
            _tabQuantita.SelectedIndex = 2
            _txtQtaSingolo.Focus()
            _txtQtaSingolo.Select()

            ' In VB, comparing a String to Nothing with = is also True for an empty string, so a
            ' null or empty code both end up as an empty code.
            If codiceArticolo = Nothing Then
                _codArticolo = ""
            Else
                _codArticolo = codiceArticolo
            End If

            _isInConf = inConfezione
            _modOpen = modeApertura

        Catch ex As Exception

            ' Like every handler here, the error is traced and shown, not rethrown, so the caller
            ' still receives a partly built form.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Builds a table style mapped to GIACENZECONFEZIONI, the same table name FillGridConfezioni
    ''' creates, so these three columns apply only to a bound table of that name.
    ''' </summary>
    Private Sub FormattaGriglia()
        Try

            Dim myDataGridTableStyle As DataGridTableStyle = New DataGridTableStyle()
            myDataGridTableStyle.MappingName = "GIACENZECONFEZIONI"

            'stile ad oggetto della griglia
            GestioneColoriApplicativo.StileGrigliaGeneralizzato(myDataGridTableStyle)

            'colonne della griglia
            Dim columnStyleCodice As DataGridTextBoxColumn = New DataGridTextBoxColumn()
            With columnStyleCodice
                ' Zero width hides the code column but keeps it in the bound row, where the
                ' MouseDown handler reads it.
                .Width = 0
                .HeaderText = _DG("00330505")
                .MappingName = "CODICE"
                .Alignment = HorizontalAlignment.Left
                .ReadOnly = True
            End With

            Dim columnStyleQuantita As DataGridTextBoxColumn = New DataGridTextBoxColumn
            With columnStyleQuantita
                .Width = 88
                .HeaderText = _DG("00330506")
                .MappingName = "QUANTITA"
                .Alignment = HorizontalAlignment.Left
                .ReadOnly = True
            End With

            Dim columnStyleDescriz As DataGridTextBoxColumn = New DataGridTextBoxColumn
            With columnStyleDescriz
                .Width = 330
                .HeaderText = _DG("00330507")
                .MappingName = "DESCRIZIONE"
                .Alignment = HorizontalAlignment.Center
                .ReadOnly = True
            End With

            myDataGridTableStyle.GridColumnStyles.Add(columnStyleCodice)
            myDataGridTableStyle.GridColumnStyles.Add(columnStyleQuantita)
            myDataGridTableStyle.GridColumnStyles.Add(columnStyleDescriz)

            ' Clearing first leaves one style for the table even if this method runs again.
            If _gridConfezioni.TableStyles.Count > 0 Then
                _gridConfezioni.TableStyles.Clear()
            End If

            _gridConfezioni.TableStyles.Add(myDataGridTableStyle)

        Catch ex As Exception

            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me

            End With

        Catch ex As Exception

            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    Private Sub CaricaTesti()
        Try

            With Me
                ' Captions come from _DG by key; the title gets three leading spaces.
                .Text = "   " & _DG("00330001")
                ._lblCodArticolo.Text = _DG("00330002")
                ._bnSelectArticolo.Text = _DG("00330003")
                ._pagConfezioni.Text = _DG("00330004")
                ._pagInConfezioni.Text = _DG("00330005")
                ._pagArtSingolo.Text = _DG("00330006")
                ._pagTotaleArticoli.Text = _DG("00330007")
                ._lblQtaInConfezioni.Text = _DG("00330008")
                ._lblQtaSingolo.Text = _DG("00330009")
                ._bnImposta.Text = _DG("00330010")
                ._lblQtaTotaleArticoli.Text = _DG("00330011")
            End With

        Catch ex As Exception

            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try


        Catch ex As Exception

            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Disposes the rescaler and forces a garbage collection; if Clean_GC returns False, that is
    ''' turned into an exception and shown as an error.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try
            '
            'dispose degli oggetti
            '
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            '
            'forza la garbage collection
            '
            If Not GestioneMemoria.Clean_GC() Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If
            '
        Catch ex As Exception

            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    Private Sub bnAnnulla_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles _btnChiudi.Click

        Try

            ' Closing raises FormClosed, which disposes the rescaler.
            Me.Close()

        Catch ex As Exception

            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    Private Sub Giacenze_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            With Me
                
                ' Load can also be called directly by the CodeIdConfezioniTemporanee setter; this
                ' flag limits the body to the first run.
                If Not _isInizialized Then

                    ' Value mode shows the passed code. Transfer mode starts with an empty code
                    ' and no temporary packages, because the user picks the article later.
                    If _modOpen = ElriTor.Values.ModalityGiacenze.OPEN_VALUE_ARTICOLO Then
                        WriteTextValue(._txtCodArticolo, _codArticolo.TrimEnd)
                    ElseIf _modOpen = ElriTor.Values.ModalityGiacenze.OPEN_FROM_GESTTRASF Then
                        ._txtCodArticolo.Text = ""
                        ._codeIdTempConf = 0
                    End If

                    ' Example: _isInConf False in OPEN_FROM_GESTARTICOLI mode removes the package
                    ' tabs, then shows _qtaArticolo as the loose quantity. And evaluates both
                    ' sides, but neither side has side effects.
                    If Not _isInConf And (_modOpen = ElriTor.Values.ModalityGiacenze.OPEN_VALUE_ARTICOLO Or _modOpen = ElriTor.Values.ModalityGiacenze.OPEN_FROM_GESTARTICOLI) Then
                        '
                        'Rimuove le pagine delle confezioni perchè siamo in modifica
                        'e il componente non è in una confezione
                        _tabQuantita.TabPages.Remove(_tabQuantita.TabPages.Item("_pagConfezioni"))
                        _tabQuantita.TabPages.Remove(_tabQuantita.TabPages.Item("_pagInConfezioni"))
                        _tabQuantita.TabPages.Remove(_tabQuantita.TabPages.Item("_pagTotaleArticoli"))
                        If _modOpen = ElriTor.Values.ModalityGiacenze.OPEN_VALUE_ARTICOLO Then
                            ' Value mode reads the loose quantity from the database for the code
                            ' now in the text box.
                            FillTxtQta()
                        ElseIf _modOpen = ElriTor.Values.ModalityGiacenze.OPEN_FROM_GESTARTICOLI Then
                            ' In this mode QuantitaArticolo must be set before the form loads,
                            ' otherwise 0 is shown.
                            FillTxtQtaForNewArticle(Me._qtaArticolo)
                        End If
                    Else

                        ' Outside transfer mode, loads the grid, then the loose and packaged
                        ' quantities, and finally the total.
                        If _modOpen <> ElriTor.Values.ModalityGiacenze.OPEN_FROM_GESTTRASF Then
                            FillGridConfezioni()
                            If _modOpen = ElriTor.Values.ModalityGiacenze.OPEN_VALUE_ARTICOLO Then
                                FillTxtQta()
                            ElseIf _modOpen = ElriTor.Values.ModalityGiacenze.OPEN_FROM_GESTARTICOLI Then
                                FillTxtQtaForNewArticle(Me._qtaArticolo)
                            End If
                            ' UpdateQuantitaTotale sums the two text boxes, so it must run after
                            ' both are filled.
                            FillTxtQtaInConf()
                            UpdateQuantitaTotale()
                        Else
                            ' Transfer mode loads nothing yet and only lets the user choose an
                            ' article through the search button.
                            ._bnSelectArticolo.Enabled = True
                        End If

                    End If
                    _isInizialized = True
                End If

            End With

        Catch ex As Exception

            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Runs SP_SELECT_CONFEZIONI_QUANTITA with the stored article code and temporary package id,
    ''' fills GIACENZECONFEZIONI and binds the grid to that table.
    ''' </summary>
    Public Sub FillGridConfezioni()
        Dim sqlCM As SqlClient.SqlCommand = Nothing
        Try
            'svuota eventuale dataset
            _ds.Tables.Clear()
            _ds.Tables.Add(New DataTable("GIACENZECONFEZIONI"))
            'connessione al DB
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection()
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.RETAIL)
            _conn.Open()
            'comando sql via stored procedure
            sqlCM = _conn.CreateCommand
            With sqlCM
                .CommandText = "SP_SELECT_CONFEZIONI_QUANTITA"
                .CommandType = CommandType.StoredProcedure
                ' The code is sent as NChar of length 16, and the temporary id as Int.
                AddParameter(sqlCM, "@codarticolo", ParameterDirection.Input, _codArticolo, SqlDbType.NChar, 16)
                AddParameter(sqlCM, "@codeIdTempConf", ParameterDirection.Input, _codeIdTempConf, SqlDbType.Int, 0)
            End With
            'adatta i dati della query 
            _da = New SqlClient.SqlDataAdapter(sqlCM)
            'compila il DataSet e visualizza i risultati
            _da.Fill(_ds, "GIACENZECONFEZIONI")
            _gridConfezioni.DataSource = _ds.Tables("GIACENZECONFEZIONI")

        Catch ex As Exception

            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally

            ' Runs even after an error, so the shared connection is handed back each time.
            CheckConnection(_conn)

        End Try
    End Sub

    ''' <summary>
    ''' Empties the form's inputs unless clean is False, then focuses startObject. Since startObject
    ''' is typed Object, Focus is resolved at run time.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)

        If clean Then ClearInput(Me)
        startObject.Focus()

    End Sub

    ''' <summary>
    ''' Setting shows the code, stores it and reloads the package grid; the quantity boxes and the
    ''' total are not refreshed here.
    ''' </summary>
    Public WriteOnly Property Articolo() As String
        Set(ByVal value As String)
            Try

                WriteTextValue(Me._txtCodArticolo, value)
                _codArticolo = value
                Me.FillGridConfezioni()

            Catch ex As Exception

                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

            End Try

        End Set

    End Property

    ''' <summary>
    ''' Read by Load in article-management mode and by Imposta as the baseline for detecting a
    ''' change.
    ''' </summary>
    Public Property QuantitaArticolo() As Double
        Get
            Try
                Return _qtaArticolo
            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Get
        Set(ByVal value As Double)
            Try
                _qtaArticolo = value
            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Stores the id before calling the Load handler, whose body runs only while _isInizialized is
    ''' False.
    ''' </summary>
    Public WriteOnly Property CodeIdConfezioniTemporanee() As Integer
        Set(ByVal value As Integer)
            _codeIdTempConf = value
            Giacenze_Load(Me, New System.EventArgs)

        End Set
    End Property

    Private Sub FillTxtQtaForNewArticle(ByVal qtaSingolo As Double)
        ' The Double is converted implicitly to text with the current culture's formatting.
        Me._txtQtaSingolo.Text = qtaSingolo
    End Sub

    Private Sub FillTxtQta()
        Dim cm As SqlClient.SqlCommand = Nothing
        Try
            'connessione al DB
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection()
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.RETAIL)
            _conn.Open()

            cm = _conn.CreateCommand
            With cm

                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_SELECTQTA_FROMCODARTICOLO"
                AddParameter(cm, "@codarticolo", ParameterDirection.Input, _txtCodArticolo.Text, SqlDbType.NChar, 16)
                Dim param As SqlClient.SqlParameter = AddParameter(cm, "@qta", ParameterDirection.Output, 0, SqlDbType.Float, 0)
                .ExecuteNonQuery()
                ' A database NULL comes back as DBNull, whose ToString is empty, so an article
                ' with no stock row shows 0 and the baseline becomes 0.
                If param.Value.ToString.Equals("") Then
                    Me._txtQtaSingolo.Text = 0
                    Me._qtaArticolo = 0
                Else
                    WriteTextValue(Me._txtQtaSingolo, param.Value)
                    Me._qtaArticolo = param.Value
                End If

            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the quantity held in packages into its text box and leaves _qtaArticolo unchanged.
    ''' </summary>
    Public Sub FillTxtQtaInConf()
        Dim cm As SqlClient.SqlCommand = Nothing
        Try
            'connessione al DB
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection()
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.RETAIL)
            _conn.Open()

            cm = _conn.CreateCommand
            With cm

                .CommandType = CommandType.StoredProcedure
                ' Value and article-management modes use the variant that also takes the temporary
                ' package id; transfer mode uses the plain procedure without it.
                If _modOpen = ElriTor.Values.ModalityGiacenze.OPEN_VALUE_ARTICOLO Or _modOpen = ElriTor.Values.ModalityGiacenze.OPEN_FROM_GESTARTICOLI Then
                    .CommandText = "SP_SELECTQTAINCONF_FROMCODARTICOLO_MODEFORMARTICOLI"
                    AddParameter(cm, "@codId", ParameterDirection.Input, _codeIdTempConf, SqlDbType.Int, 0)
                ElseIf _modOpen = ElriTor.Values.ModalityGiacenze.OPEN_FROM_GESTTRASF Then
                    .CommandText = "SP_SELECTQTAINCONF_FROMCODARTICOLO"
                End If

                AddParameter(cm, "@codarticolo", ParameterDirection.Input, _txtCodArticolo.Text, SqlDbType.NChar, 16)
                Dim param As SqlClient.SqlParameter = AddParameter(cm, "@qta", ParameterDirection.Output, 0, SqlDbType.Float, 0)
                .ExecuteNonQuery()
                ' Same NULL handling as FillTxtQta: DBNull gives an empty string and shows 0.
                If param.Value.ToString.Equals("") Then
                    Me._txtQtaInConfezioni.Text = 0
                Else
                    WriteTextValue(Me._txtQtaInConfezioni, param.Value)
                End If

            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' A click on a cell of a bound row opens A028_ConfezioniQuantita modally for that package;
    ''' clicks outside any column return at once.
    ''' </summary>
    Private Sub _gridConfezioni_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridConfezioni.MouseDown

        Try
            Dim myHitTest As DataGrid.HitTestInfo = _gridConfezioni.HitTest(e.X, e.Y)
            If myHitTest.Column = -1 Then Return

            Dim rowNumber As Integer = myHitTest.Row

            Dim nrow As Integer
            ' Acts only when the grid is bound to a DataTable, as FillGridConfezioni does, and
            ' compares by type name.
            If _gridConfezioni.DataSource.GetType().ToString() = "System.Data.DataTable" Then
                Dim datagrid As DataTable = CType(_gridConfezioni.DataSource, DataTable)
                nrow = datagrid.Rows.Count
                ' The hit-test row indexes DefaultView, so it follows the view's current sort; -1
                ' and rows past the end are ignored.
                If rowNumber > -1 And rowNumber < nrow Then
                    With datagrid
                        ' ISCONFEZIONETEMPORANEA has no grid column, so the stored procedure must
                        ' return it or this lookup throws.
                        Dim f As Retail.A028_ConfezioniQuantita = New Retail.A028_ConfezioniQuantita(Me, Nothing, 0, 0, .DefaultView(rowNumber).Item("CODICE"), .DefaultView(rowNumber).Item("QUANTITA"), .DefaultView(rowNumber).Item("ISCONFEZIONETEMPORANEA"))
                        f.ShowDialog(Me)
                        ' A form shown with ShowDialog is not disposed when it closes, hence the
                        ' explicit Dispose.
                        f.Dispose()
                    End With
                End If
            End If

        Catch ex As Exception

            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' A left click on a row header unselects the rows, makes the clicked row current and selects
    ''' it, so only that row stays highlighted.
    ''' </summary>
    Private Sub _gridConfezioni_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridConfezioni.MouseUp
        Try

            Dim myHitTest As DataGrid.HitTestInfo = _gridConfezioni.HitTest(e.X, e.Y)
            If e.Button = MouseButtons.Left And myHitTest.Type = DataGrid.HitTestType.RowHeader Then
                Dim loop1 As Integer
                For loop1 = 0 To _
                      _gridConfezioni.BindingContext(_gridConfezioni.DataSource, _
                      _gridConfezioni.DataMember).Count
                    _gridConfezioni.UnSelect(loop1)
                Next loop1
                _gridConfezioni.CurrentRowIndex = myHitTest.Row
                ' Select the current row. 
                _gridConfezioni.Select(myHitTest.Row)

            End If

        Catch ex As Exception

            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Sums the loose and packaged quantities as Decimal. Empty boxes are first set to 0 and
    ''' non-numeric text counts as 0; for example, 12 loose plus 3.5 in packages writes 15.5.
    ''' </summary>
    Public Sub UpdateQuantitaTotale()
        Try
            If _txtQtaSingolo.Text = "" Then
                _txtQtaSingolo.Text = 0
            End If
            Dim qtaS As Decimal = If(IsNumeric(_txtQtaSingolo.Text), Decimal.Parse(_txtQtaSingolo.Text), 0D)

            If _txtQtaInConfezioni.Text = "" Then
                _txtQtaInConfezioni.Text = 0
            End If
            Dim qtaC As Decimal = If(IsNumeric(_txtQtaInConfezioni.Text), Decimal.Parse(_txtQtaInConfezioni.Text), 0D)

            Dim qtaTot As Decimal = qtaS + qtaC

            WriteTextValue(Me._txtQtaTotaleArticoli, qtaTot.ToString)

        Catch ex As Exception

            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    Private Sub _bnSelectArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnSelectArticolo.Click

        Try
            ' Opens the generic search over ARTICOLI in Giacenze query mode, modal and owned by
            ' this form, and passes this form as the caller.
            Dim frmRicGen As New Retail.Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "ARTICOLI", Values.ValueCallerToReturned.Articoli _
                                                            , ElriTor.Values.ModalityQuery.Giacenze, "", Values.Applicativo.RETAIL)
            frmRicGen.ShowDialog(Me)
            frmRicGen.Dispose()

        Catch ex As Exception

            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Acts only when the loose box parses as a Double that differs from _qtaArticolo. For example,
    ''' stored 10 and typed 12 asks for confirmation, while typed 10 or text that is not a number
    ''' does nothing.
    ''' </summary>
    Private Sub _bnImposta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnImposta.Click

        Dim qtaDigitata As Double
        If Double.TryParse(_txtQtaSingolo.Text, qtaDigitata) AndAlso qtaDigitata <> _qtaArticolo Then
            If VisualizzazioneMessaggi.MSG_QUESTION(MSGQUERYONALTERQUANTITA, True) Then
                Try
                    'connessione al DB
                    If IsNothing(_conn) Then
                        _conn = New SqlClient.SqlConnection()
                    End If
                    _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.RETAIL)
                    ' Opened here because AggiornaGiacenzaArticolo begins its transaction on this
                    ' connection and expects it to be open.
                    _conn.Open()
                    If _modOpen = ElriTor.Values.ModalityGiacenze.OPEN_VALUE_ARTICOLO Or _modOpen = ElriTor.Values.ModalityGiacenze.OPEN_FROM_GESTTRASF Then
                        Dim errCode As Integer = 0
                        AggiornaGiacenzaArticolo(errCode)
                        If errCode <> 0 Then
                            ' On failure the form stays open for correction; Finally still hands
                            ' back the connection.
                            Return
                        End If

                    ElseIf _modOpen = ElriTor.Values.ModalityGiacenze.OPEN_FROM_GESTARTICOLI Then
                        ' Article-management mode writes nothing to the database and only passes
                        ' the typed quantity to the caller; the opened connection is closed by
                        ' Finally.
                        CType(_chiamante, Retail.A030_ArticoliAnagrafica).QuantitaSingoli = Double.Parse(_txtQtaSingolo.Text)
                        UpdateQuantitaTotale()
                    End If
                    Me.Close()


                Catch ex As Exception

                    VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
                Finally
                    CheckConnection(_conn)
                End Try
            Else
                ' Declining puts the stored baseline back into the box.
                _txtQtaSingolo.Text = _qtaArticolo
            End If
        End If

    End Sub

    ''' <summary>
    ''' Requires _conn to be open. Inserts a stock adjustment through the history procedure inside a
    ''' ReadUncommitted transaction, then refreshes the total and commits; on error it shows the
    ''' message, sets errCode to -1 and rolls back.
    ''' </summary>
    Private Sub AggiornaGiacenzaArticolo(ByRef errCode As Integer)
        Dim t As SqlClient.SqlTransaction
        Dim cmr As SqlClient.SqlCommand = Nothing
        ' Begun outside the Try, so a failure here reaches the caller's Catch instead of setting
        ' errCode.
        t = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)

        Try
            'inseriscono la movimentazione di storico per lo scarico della giacenza
            cmr = _conn.CreateCommand
            With cmr
                .Transaction = t
                .CommandText = "SP_REV_GIACENZE_PRODOTTI_STORICO_INSERT_FROM_GIACENZE"
                .CommandType = CommandType.StoredProcedure

                AddParameter(cmr, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cmr, "@codiceOperatore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                AddParameter(cmr, "@codprodotto", ParameterDirection.Input, _txtCodArticolo.Text, SqlDbType.NChar, 16)
                ' Marks the movement as loose stock with no package part, and @rettifica as an
                ' adjustment.
                AddParameter(cmr, "@confezione", ParameterDirection.Input, 0, SqlDbType.Bit, 0)
                ' Sends the typed quantity itself, not the difference from _qtaArticolo; the
                ' caller's TryParse on the same text has already checked that it parses.
                AddParameter(cmr, "@variazione", ParameterDirection.Input, Double.Parse(_txtQtaSingolo.Text), SqlDbType.Float, 0)
                AddParameter(cmr, "@variazionesfuso", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                AddParameter(cmr, "@tipooperazione", ParameterDirection.Input, 20, SqlDbType.Int, 0)
                ' Local time, stored as SmallDateTime, which is precise only to the minute.
                AddParameter(cmr, "@dataoperazione", ParameterDirection.Input, Now, SqlDbType.SmallDateTime, 0)
                AddParameter(cmr, "@isralretor", ParameterDirection.Input, 0, SqlDbType.Bit, 0)
                AddParameter(cmr, "@rettifica", ParameterDirection.Input, 1, SqlDbType.Bit, 0)
                .ExecuteNonQuery()

                ' Only updates text boxes and handles its own errors, so it cannot cause the
                ' rollback.
                UpdateQuantitaTotale()

                t.Commit()

            End With

        Catch ex As Exception

            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            errCode = -1
            t.Rollback()

        End Try
    End Sub

End Class
