' Implements a form control for fulfilled orders, organised on a tab control with a header grid,
' an article list and a totals page, all working on one shared DataSet (_ds) whose "ORDINI_EVASI"
' table holds the order headers. Clicking a header row copies that order into the input controls
' and looks up its payment description with a stored procedure. It also records the order's row
' index in _rowOrdini. The list and totals pages use that index to preselect their order combo,
' load the order's articles and query the database for totals. Buttons that belong to the parent
' container are looked up by key and relabelled or enabled each time the user clicks a row or
' changes tab. DatiOrdineEvasi packs the displayed totals and the supplier data into a report
' object, and the print buttons only raise events for the host.
Imports System.Data.SqlClient

Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.OLD_FUNCTION


''' <summary>
''' Handlers share state through the fields below. Row-index fields use -1 to mean "nothing
''' selected", and _rowOrdini is always an index into the rows of the "ORDINI_EVASI" table of _ds.
''' </summary>
Public Class OrdiniEvasi

#Region "dichiarazione variabili membro"

    ''' <summary>
    ''' Prefix joined to a four-digit suffix ("0001" to "0046") to build every key that CaricaTesti
    ''' passes to _DG for the captions.
    ''' </summary>
    Const MSGPREFX As String = "0807"
    Const NESSUN_ERRORE As Integer = 0
    ''' <summary>
    ''' Name of the DataSet table that holds the article rows. Callers check that it exists before
    ''' filling the list or computing totals, and CalcoloTotali counts the order's articles in it.
    ''' </summary>
    Const GRIGLIAULTIMIARTICOLI As String = "ULTIMI_ARTICOLI"

    Private _IVAVENTI As Boolean = False

    ''' <summary>
    ''' Single DataSet handed to every grid and combo helper, so all tabs see the same tables.
    ''' InizializzaVariabiliMembro resets it, which drops every table so the next population builds
    ''' them again.
    ''' </summary>
    Private _ds As New DataSet

    ''' <summary>
    ''' Created lazily and reused by every database call in this class. Its ConnectionString is
    ''' reassigned before each Open, which SqlConnection only allows while the connection is closed,
    ''' so every path must hand it back to CheckConnection after use.
    ''' </summary>
    Private _conn As SqlConnection

    ''' <summary>
    ''' Flags passed to the MetodiGriglie helpers together with their grid, one each for the header
    ''' grid, the last-articles grid and the article list. They are reset to False whenever the
    ''' DataSet is reset.
    ''' </summary>
    Private _TablesAlreadyAdded As Boolean
    Private _TablesAlreadyAddedGridUltimiArticoli As Boolean
    Private _TablesAlreadyAddedGridListaArticoli As Boolean

    ''' <summary>
    ''' Passed to the article-list helpers. Within this class they are set only to False in the
    ''' constructor.
    ''' </summary>
    Private _isProvByListaArticoli As Boolean
    Private _isProvByOrdineAutomatico As Boolean

    Private _codeVoceCliente As String

    ''' <summary>
    ''' -1 when no article row is current. The tab handler resets it whenever tab 0 or tab 1 is
    ''' selected.
    ''' </summary>
    Private _rowCurrListaArticoli As Integer
    Private _rowUltArtIns As Integer
    ''' <summary>
    ''' Index of the selected order inside _ds.Tables("ORDINI_EVASI").Rows. It is set by a
    ''' header-grid click or by either order combo, and read by the combos' preselection,
    ''' CalcoloTotali and DatiOrdineEvasi.
    ''' </summary>
    Private _rowOrdini As Integer

    Private _codArticle As String

    ''' <summary>
    ''' Updated only in the tab Selecting handler and exposed read-only to the host.
    ''' </summary>
    Private _selectedIndexOnTabControl As Short

#End Region


#Region "Events"
    ''' <summary>
    ''' Raised by the three print buttons with this control as sender. The host subscribes to them
    ''' and does the actual printing.
    ''' </summary>
    Public Shadows Event onClickBnStampa(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Shadows Event onClickBnU88DataFax(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Shadows Event onClickBnReportTabacchi(ByVal sender As Object, ByVal e As System.EventArgs)

#End Region

#Region "Metodi di inizializzazione"

    ''' <summary>
    ''' Any exception during construction is reported through MSG_ERR instead of escaping, so a
    ''' partly initialised control can still be created.
    ''' </summary>
    Public Sub New()

        Try

            ' This call is required by the Windows Form Designer.
            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.

            If _Mod_SHOP = True Then
                _bnU88DataFax.Visible = False
                _bnStampaReportTabacchi.Visible = False

            End If

            With Me

                ._ds = New DataSet
                ._isProvByListaArticoli = False
                ._TablesAlreadyAdded = False
                ._TablesAlreadyAddedGridUltimiArticoli = False
                ._TablesAlreadyAddedGridListaArticoli = False
                ._isProvByOrdineAutomatico = False
                ._codeVoceCliente = ""
                ._rowCurrListaArticoli = -1
                ._rowUltArtIns = -1
                ._rowOrdini = -1
                ._codArticle = ""
                ' Must come after InitializeComponent, because FormattazioneCampi touches
                ' designer-created controls that do not exist before that call.
                .FormattazioneCampi()

            End With

            Call Me.CaricaTesti()

            ' The header grid is formatted for the "ORDINI_EVASI" table and the article list with
            ' its own flag. Both grids are only formatted here; data arrives later through
            ' PopolaGridFromDataTable.
            Call MetodiGriglie.MODFormatGridIntestazioni("ORDINI_EVASI", Me._gridIntestazioni, Me._TablesAlreadyAdded)
            Call MetodiGriglie.MODFormatGridListaArticoli(Me._gridLista, Me._TablesAlreadyAddedGridListaArticoli)

        Catch ex As Exception

            ' ............gestione errore.........
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try


    End Sub

    ''' <summary>
    ''' Assigns every caption on the control, its pages, group boxes, labels and buttons from
    ''' consecutive MSGPREFX keys. The key order is irrelevant; each control simply gets the text
    ''' for its own suffix.
    ''' </summary>
    Private Sub CaricaTesti()

        Try

            With Me

                .Text = _DG(MSGPREFX & "0001")

                ._gbInfoDDT.Text = _DG(MSGPREFX & "0002")
                ._lblDataDDT.Text = _DG(MSGPREFX & "0003")
                ._lblDataEvasione.Text = _DG(MSGPREFX & "0004")

                ._pgIntestazione.Text = _DG(MSGPREFX & "0005")
                ._pgLista.Text = _DG(MSGPREFX & "0006")
                ._pgTotali.Text = _DG(MSGPREFX & "0007")

                ._gbEmittente.Text = _DG(MSGPREFX & "0008")
                ._gbInfoFornitori.Text = _DG(MSGPREFX & "0009")
                ._gbIntestazioneOrdini.Text = _DG(MSGPREFX & "0010")

                ._lblAzienda.Text = _DG(MSGPREFX & "0011")
                ._lblDeposito.Text = _DG(MSGPREFX & "0012")
                ._lblTipologiaPagamento.Text = _DG(MSGPREFX & "0013")
                ._lblNumOrdPrec.Text = _DG(MSGPREFX & "0014")
                ._lblDenominazione.Text = _DG(MSGPREFX & "0015")
                ._lblDataCreazione.Text = _DG(MSGPREFX & "0016")
                ._lblNumOrdine.Text = _DG(MSGPREFX & "0017")

                ._lblListaTotOrdine.Text = _DG(MSGPREFX & "0018")
                ._lblListaOrdineSel.Text = _DG(MSGPREFX & "0019")


                ._lblTotaliTotOrdine.Text = _DG(MSGPREFX & "0020")
                ._lblTotaliOrdineSel.Text = _DG(MSGPREFX & "0021")
                ._gbTotaliInfoOrdine.Text = _DG(MSGPREFX & "0022")

                ._gbTotaliStampe.Text = _DG(MSGPREFX & "0023")


                ._lblTotaliLordo.Text = _DG(MSGPREFX & "0024")
                ._lblTotaliTotaleEsente.Text = _DG(MSGPREFX & "0025")
                ._lblTotaliTotaleQuattro.Text = _DG(MSGPREFX & "0026")
                ._lblTotaliTotaleDieci.Text = _DG(MSGPREFX & "0027")
                ._lblTotaliTotaleVenti.Text = _DG(MSGPREFX & "0028")
                ._lblTotaliIva.Text = _DG(MSGPREFX & "0029")
                ._lblTotaliIvaEsente.Text = _DG(MSGPREFX & "0030")
                ._lblTotaliIvaQuattro.Text = _DG(MSGPREFX & "0031")
                ._lblTotaliIvaDieci.Text = _DG(MSGPREFX & "0032")
                ._lblTotaliIvaVenti.Text = _DG(MSGPREFX & "0033")
                ._lblTotaliImponibile.Text = _DG(MSGPREFX & "0034")
                ._lblTotaliImpEsente.Text = _DG(MSGPREFX & "0035")
                ._lblTotaliImpQuattro.Text = _DG(MSGPREFX & "0036")
                ._lblTotaliImpDieci.Text = _DG(MSGPREFX & "0037")
                ._lblTotaliImpVenti.Text = _DG(MSGPREFX & "0038")

                ._lblTotaliNumArticoli.Text = _DG(MSGPREFX & "0039")
                ._lblTotaliPagamento.Text = _DG(MSGPREFX & "0040")


                ._bnStampaReport.Text = _DG(MSGPREFX & "0041")
                ._bnU88DataFax.Text = _DG(MSGPREFX & "0042")
                ._bnStampaReportTabacchi.Text = _DG(MSGPREFX & "0043")

                ._lblTotaliLordoPrzVen_evasi.Text = _DG(MSGPREFX & "0044")
                ._gbTotaliDettaglio.Text = _DG(MSGPREFX & "0045")
                ._lblNumeroDDT.Text = _DG(MSGPREFX & "0046")
            End With
        Catch ex As Exception

            ' ....... gestione errore...........

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' DropDownList stops the user typing free text into the two order combos, so their
    ''' SelectedIndex always matches an item. Read-only text boxes would otherwise take the grey
    ''' system back colour, so they are forced back to white on black to keep the totals readable.
    ''' </summary>
    Private Sub FormattazioneCampi()


        Me._cmbListaOrdineSelezionato.DropDownStyle = ComboBoxStyle.DropDownList
        Me._cmbTotaliOrdineSelezionato.DropDownStyle = ComboBoxStyle.DropDownList


        Me._txtTotaleDieci.ReadOnly = True
        Me._txtTotaleDieci.BackColor = Color.White
        Me._txtTotaleDieci.ForeColor = Color.Black


        Me._txtTotaleEsente.ReadOnly = True
        Me._txtTotaleEsente.BackColor = Color.White
        Me._txtTotaleEsente.ForeColor = Color.Black

        Me._txtTotaleImponibile.ReadOnly = True
        Me._txtTotaleImponibile.BackColor = Color.White
        Me._txtTotaleImponibile.ForeColor = Color.Black

        Me._txtTotaleIva.ReadOnly = True
        Me._txtTotaleIva.BackColor = Color.White
        Me._txtTotaleIva.ForeColor = Color.Black

        Me._txtTotaleLordoOrdine.ReadOnly = True
        Me._txtTotaleLordoOrdine.BackColor = Color.White
        Me._txtTotaleLordoOrdine.ForeColor = Color.Black

        Me._txtTotaleQuattro.ReadOnly = True
        Me._txtTotaleQuattro.BackColor = Color.White
        Me._txtTotaleQuattro.ForeColor = Color.Black

        Me._txtTotaleVenti.ReadOnly = True
        Me._txtTotaleVenti.BackColor = Color.White
        Me._txtTotaleVenti.ForeColor = Color.Black

        Me._txtTotaliTotOrdine.ReadOnly = True
        Me._txtTotaliTotOrdine.BackColor = Color.White
        Me._txtTotaliTotOrdine.ForeColor = Color.Black

        Me._txtTotArticoliOrdine.ReadOnly = True
        Me._txtTotArticoliOrdine.BackColor = Color.White
        Me._txtTotArticoliOrdine.ForeColor = Color.Black

        Me._txtTipoPagamentoOrdine.ReadOnly = True
        Me._txtTipoPagamentoOrdine.BackColor = Color.White
        Me._txtTipoPagamentoOrdine.ForeColor = Color.Black

        Me._txtImponibileDieci.ReadOnly = True
        Me._txtImponibileDieci.BackColor = Color.White
        Me._txtImponibileDieci.ForeColor = Color.Black

        Me._txtImponibileEsente.ReadOnly = True
        Me._txtImponibileEsente.BackColor = Color.White
        Me._txtImponibileEsente.ForeColor = Color.Black

        Me._txtImponibileQuattro.ReadOnly = True
        Me._txtImponibileQuattro.BackColor = Color.White
        Me._txtImponibileQuattro.ForeColor = Color.Black

        Me._txtImponibileVenti.ReadOnly = True
        Me._txtImponibileVenti.BackColor = Color.White
        Me._txtImponibileVenti.ForeColor = Color.Black

        Me._txtIvaDieci.ReadOnly = True
        Me._txtIvaDieci.BackColor = Color.White
        Me._txtIvaDieci.ForeColor = Color.Black

        Me._txtIvaEsente.ReadOnly = True
        Me._txtIvaEsente.BackColor = Color.White
        Me._txtIvaEsente.ForeColor = Color.Black

        Me._txtIvaQuattro.ReadOnly = True
        Me._txtIvaQuattro.BackColor = Color.White
        Me._txtIvaQuattro.ForeColor = Color.Black

        Me._txtIvaVenti.ReadOnly = True
        Me._txtIvaVenti.BackColor = Color.White
        Me._txtIvaVenti.ForeColor = Color.Black

        ' The order-total box is also right-aligned so amounts line up like the list page's total,
        ' which is aligned in the tab handler.
        Me._txtTotaliTotOrdine.ReadOnly = True
        Me._txtTotaliTotOrdine.TextAlign = HorizontalAlignment.Right


    End Sub

    ''' <summary>
    ''' Returns the control to an empty state between uses: all DataSet tables are dropped, the grid
    ''' flags are cleared so helpers rebuild tables, and selections go back to -1. The two _isProv
    ''' flags and _IVAVENTI are left untouched.
    ''' </summary>
    Public Sub InizializzaVariabiliMembro()

        Try

            With Me

                Me._ds.Reset()
                Me._TablesAlreadyAdded = False
                Me._TablesAlreadyAddedGridUltimiArticoli = False
                Me._TablesAlreadyAddedGridListaArticoli = False

                Me._codeVoceCliente = ""
                Me._rowCurrListaArticoli = -1
                Me._rowUltArtIns = -1
                Me._rowOrdini = -1
                Me._codArticle = ""

            End With


        Catch ex As Exception

            ' ....... gestione errore...........

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub


#End Region


#Region "Proprietà"

    Public ReadOnly Property SelectedIndexOnTabControl() As Short
        Get
            Return _selectedIndexOnTabControl
        End Get
    End Property

    ''' <summary>
    ''' Exposes the inner tab control so the host can inspect or change the page.
    ''' </summary>
    Public ReadOnly Property TabControl() As TabControl
        Get
            Return _tabEvasi
        End Get
    End Property


    ''' <summary>
    ''' Writing a supplier name triggers the supplier box's TextChanged handler, which reloads the
    ''' payment combo. It then relabels the parent's cancel button and resets the deposit and focus
    ''' without clearing other inputs. Parent must hold a Button under BOTTONE_ANNULLA.
    ''' </summary>
    Public WriteOnly Property Fornitore() As String
        Set(ByVal value As String)


            WriteTextValue(_txtDenFornitore, value)


            CType(Me.Parent.Controls.Item(BOTTONE_ANNULLA), Button).Text = _DG("08070501")

            Me.Clear(Me._cmbPagamenti, False)

        End Set

    End Property


#End Region

#Region "Metodi di gestione"

    ''' <summary>
    ''' Every change to the supplier text reloads the payments combo from _ds, whether the change
    ''' comes from typing, from the Fornitore property or from a header-grid click.
    ''' </summary>
    Private Sub _txtDenFornitore_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDenFornitore.TextChanged

        Try

            Call LoadComboPagamenti(Me._cmbPagamenti, Me._ds)

        Catch ex As Exception

            ' ....... gestione errore...........

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' All article-grid click logic lives in GestMouseUpOnGridListaArticoli. This handler only
    ''' supplies the grid, the DataSet, the selection state and the parent's insert and delete
    ''' buttons, with TAB_NAME_EVASI identifying this control.
    ''' </summary>
    Private Sub _gridLista_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridLista.MouseUp

        Try

            Call GestMouseUpOnGridListaArticoli(Me._gridLista, _
                                                e, _
                                                "ORDINI_EVASI", _
                                                Me._ds, _
                                                Me._codeVoceCliente, _
                                                Me._TablesAlreadyAddedGridListaArticoli, _
                                                Me._isProvByOrdineAutomatico, _
                                                Me._codArticle, _
                                                Me, _
                                                TAB_NAME_EVASI, _
                                                Me.Parent.Controls.Item(BOTTONE_INSERISCI), _
                                                Me.Parent.Controls.Item(BOTTONE_CANCELLA), _
                                                Me._rowCurrListaArticoli, _
                                                Me._isProvByListaArticoli)


        Catch ex As Exception

            ' ....... gestione errore...........

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Selecting an order on the list page makes it the current order for the whole control. The
    ''' combo index is used directly as a row index into "ORDINI_EVASI", so the combo items must be
    ''' in the table's row order.
    ''' </summary>
    Private Sub _cmbListaOrdineSelezionato_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbListaOrdineSelezionato.SelectedIndexChanged

        Dim TotaleOrdine As Double


        Try


            Me._rowOrdini = _cmbListaOrdineSelezionato.SelectedIndex


            Me._cmbListaOrdineSelezionato.Text = Me._cmbListaOrdineSelezionato.SelectedItem

            ' Loads the articles of the selected order, identified by its CODORDINE, into the
            ' article grid. The row index and the grid flag are passed along so the helper can
            ' work on the same table.
            Call MetodiGriglie.LoadArticoliInseritiByCodOrdine(Me._ds.Tables("ORDINI_EVASI").Rows(Me._rowOrdini).Item("CODORDINE").ToString, _
                                                               Me._gridLista, _
                                                               "ORDINI_EVASI", _
                                                               Me._ds, _
                                                               Me._rowOrdini, _
                                                               Me._TablesAlreadyAddedGridListaArticoli, _
                                                               Me._isProvByOrdineAutomatico, _
                                                               Me._codeVoceCliente)

            ' The article grid is filled only when the last-articles table already exists in the
            ' DataSet. Otherwise it is skipped and only the total is written.
            If Me._ds.Tables.Contains(GRIGLIAULTIMIARTICOLI) Then
                Call FillGridListaArticoli(Me._gridLista, "ORDINI_EVASI", Me._rowOrdini, Me._ds, Me._TablesAlreadyAddedGridListaArticoli)
            End If

            ' The order total comes from CalculateTotOrdine using the same CODORDINE,
            ' independently of whether the article grid was filled.
            TotaleOrdine = CalculateTotOrdine(Me._ds.Tables("ORDINI_EVASI").Rows(Me._rowOrdini).Item("CODORDINE").ToString, Me._ds)

            WriteTextValue(Me._txtListaTotOrdine, TotaleOrdine)

        Catch ex As Exception

            ' ....... gestione errore...........

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Totals-page counterpart of the list combo handler. It updates _rowOrdini and loads the
    ''' order's articles the same way, but runs CalcoloTotali instead of filling the list grid, and
    ''' writes the total into the totals-page box.
    ''' </summary>
    Private Sub _cmbTotaliOrdineSelezionato_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbTotaliOrdineSelezionato.SelectedIndexChanged


        Dim TotaleOrdine As Double

        Try

            Me._rowOrdini = _cmbTotaliOrdineSelezionato.SelectedIndex

            Me._cmbTotaliOrdineSelezionato.Text = Me._cmbTotaliOrdineSelezionato.SelectedItem

            Call MetodiGriglie.LoadArticoliInseritiByCodOrdine(Me._ds.Tables("ORDINI_EVASI").Rows(Me._rowOrdini).Item("CODORDINE").ToString, _
                                                               Me._gridLista, _
                                                               "ORDINI_EVASI", _
                                                               Me._ds, _
                                                               Me._rowOrdini, _
                                                               Me._TablesAlreadyAddedGridListaArticoli, _
                                                               Me._isProvByOrdineAutomatico, _
                                                               Me._codeVoceCliente)

            ' CalcoloTotali counts rows in the last-articles table, so it runs only when that
            ' table exists.
            If Me._ds.Tables.Contains(GRIGLIAULTIMIARTICOLI) Then
                Me.CalcoloTotali(Me._rowOrdini, "ORDINI_EVASI")
            End If


            TotaleOrdine = CalculateTotOrdine(Me._ds.Tables("ORDINI_EVASI").Rows(Me._rowOrdini).Item("CODORDINE").ToString, Me._ds)

            WriteTextValue(Me._txtTotaliTotOrdine, TotaleOrdine)


        Catch ex As Exception

            ' ....... gestione errore...........

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' A click on the header grid loads the clicked order into the input fields, fetches its
    ''' payment description, sets the parent's buttons for an existing order and remembers the row
    ''' as the current order.
    ''' </summary>
    Private Sub _gridIntestazioni_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridIntestazioni.MouseDown

        Try


            If IsNothing(Me._conn) Then

                _conn = New SqlConnection

            End If


            Me._conn.ConnectionString = GetStringConnection()

            ' The connection is opened before the hit test, so even clicks outside the cells open
            ' it. The Finally block passes it to CheckConnection on every path, including the
            ' early Exit Sub.
            Me._conn.Open()

            Dim hti As DataGrid.HitTestInfo
            Dim nRow As Integer
            Dim nRowsCount As Integer

            Dim dt As DataTable

            Dim cmd As SqlCommand
            Dim param As SqlParameter


            hti = Me._gridIntestazioni.HitTest(e.X, e.Y)

            ' Column -1 means the click landed outside every cell column, for example on the grid
            ' background, so nothing is loaded.
            If hti.Column = -1 Then
                Exit Sub
            End If

            nRow = hti.Row

            ' Only a DataTable source is handled. With any other source type, the handler skips
            ' straight to the Clear call below.
            If Me._gridIntestazioni.DataSource.GetType.ToString = "System.Data.DataTable" Then

                dt = Me._gridIntestazioni.DataSource
                nRowsCount = dt.DefaultView.Count

                ' Row -1 (column header) and rows past the end of the view are ignored. Such
                ' clicks still reach the Clear call.
                If nRow > -1 And nRow < nRowsCount Then
                    ' The grid shows the table's default view, which may be sorted; map the
                    ' view row back to its index in the table.
                    nRow = dt.Rows.IndexOf(dt.DefaultView(nRow).Row)


                    WriteTextValue(Me._txtDenFornitore, dt.Rows(nRow).Item("DENOMINAZIONEFORNITORE"))

                    WriteTextValue(Me._txtNOrd, dt.Rows(nRow).Item("NUMEROORDINE"))
                    WriteTextValue(Me._txtNumeroDDT, dt.Rows(nRow).Item("NUMERODDT").ToString)

                    ' Each date picker value is built by joining a date column and a time column
                    ' with a space and parsing the result with the current culture. A value that
                    ' does not parse throws, and the catch reports it.
                    Me._dtpDataDDT.Value = DateTime.Parse(dt.Rows(nRow).Item("DATADDT").ToString & " " & dt.Rows(nRow).Item("ORARIODDT").ToString)

                    WriteOnComboBoxValue(Me._cmbDeposito, dt.Rows(nRow).Item("DEPOSITO").ToString)

                    Me._dtpDataEvasione.Value = DateTime.Parse(dt.Rows(nRow).Item("DATAULTIMARICEZIONE").ToString & " " & dt.Rows(nRow).Item("ORARIOULTIMARICEZIONE").ToString)
                    Me._dtpDataCreazione.Value = DateTime.Parse(dt.Rows(nRow).Item("DATACREAZIONE").ToString & " " & dt.Rows(nRow).Item("ORARIOCREAZIONE").ToString)

                    ' The stored procedure turns the order's CODPAGAMENTO into a description
                    ' returned through the @denPagamento output parameter, up to 100 characters.
                    ' That text is put straight into the payments combo.
                    cmd = Me._conn.CreateCommand
                    cmd.CommandType = CommandType.StoredProcedure
                    cmd.CommandText = "SP_SELECT_TIPOLOGIEPAGAMENTI_BYCODE"

                    Call AddParameter(cmd, "@code", ParameterDirection.Input, dt.Rows(nRow).Item("CODPAGAMENTO").ToString, SqlDbType.NChar, 16)

                    param = AddParameter(cmd, "@denPagamento", ParameterDirection.Output, "", SqlDbType.NVarChar, 100)

                    cmd.ExecuteNonQuery()

                    Me._cmbPagamenti.Text = param.Value.ToString


                    ' For a loaded order, insert is relabelled and disabled, delete and move-order
                    ' are enabled, and cancel is relabelled.
                    CType(Me.Parent.Controls.Item(BOTTONE_INSERISCI), Button).Text = _DG("08070509")

                    CType(Me.Parent.Controls.Item(BOTTONE_INSERISCI), Button).Enabled = False

                    CType(Me.Parent.Controls.Item(BOTTONE_CANCELLA), Button).Enabled = True
                    CType(Me.Parent.Controls.Item(BOTTONE_SPOSTA_ORDINE), Button).Enabled = True

                    CType(Me.Parent.Controls.Item(BOTTONE_ANNULLA), Button).Text = _DG("08070502")


                    ' Stores the table index obtained from the view mapping, not the view
                    ' position, so sorting the grid does not change which row later code reads.
                    Me._rowOrdini = nRow


                End If

            End If


            ' Runs after both a loaded row and an ignored click. With False it skips ClearInput:
            ' it only sets the deposit combo text to "1" and moves focus to the supplier box.
            Call Clear(Me._txtDenFornitore, False)


        Catch ex As Exception
            ' ....... gestione errore...........
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        Finally

            Call CheckConnection(_conn)

        End Try

    End Sub

    ''' <summary>
    ''' Branches on the tab control's SelectedIndex during Selecting. Each branch records the index,
    ''' sets the parent's buttons for that page and prepares the page's own controls.
    ''' </summary>
    Private Sub _tabEvasi_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles _tabEvasi.Selecting

        Dim dt As DataTable

        Try

            Select Case Me._tabEvasi.SelectedIndex

                Case 0
                    Me._selectedIndexOnTabControl = 0

                    ' Tab 0 clears every input through ClearInput and resets the article row
                    ' indexes. _rowOrdini is kept, so the other pages can still preselect the last
                    ' chosen order.
                    Me.Clear(Me._txtDenFornitore, True)

                    Me._rowUltArtIns = -1
                    Me._rowCurrListaArticoli = -1

                    Me._txtNOrdPrec.ReadOnly = True

                    CType(Me.Parent.Controls.Item(BOTTONE_INSERISCI), Button).Text = _DG("08070503")

                    CType(Me.Parent.Controls.Item(BOTTONE_INSERISCI), Button).Enabled = True

                    CType(Me.Parent.Controls.Item(BOTTONE_CANCELLA), Button).Enabled = False

                    CType(Me.Parent.Controls.Item(BOTTONE_ANNULLA), Button).Text = _DG("08070504")

                    ' The header grid is populated only when the "ORDINI_EVASI" table is missing,
                    ' so returning to this page does not reload data that is already there.
                    If Me._ds.Tables.Contains("ORDINI_EVASI") = False Then
                        Call MetodiGriglie.PopolaGridFromDataTable("ORDINI_EVASI", Me._gridIntestazioni, Me._ds, Me._TablesAlreadyAdded)
                    End If

                    CType(Me.Parent.Controls.Item(BOTTONE_SPOSTA_ORDINE), Button).Enabled = False


                Case 1

                    Me._selectedIndexOnTabControl = 1

                    CType(Me.Parent.Controls.Item(BOTTONE_INSERISCI), Button).Text = _DG("08070505")


                    CType(Me.Parent.Controls.Item(BOTTONE_INSERISCI), Button).Enabled = False
                    CType(Me.Parent.Controls.Item(BOTTONE_CANCELLA), Button).Enabled = False

                    CType(Me.Parent.Controls.Item(BOTTONE_ANNULLA), Button).Text = _DG("08070506")

                    Me._txtListaTotOrdine.ReadOnly = True
                    Me._txtListaTotOrdine.TextAlign = HorizontalAlignment.Right


                    ' The combo is refilled from scratch from the header grid's DataTable each
                    ' time the list page is selected.
                    Me._cmbListaOrdineSelezionato.Items.Clear()

                    If Me._ds.Tables.Contains("ORDINI_EVASI") Then

                        dt = Me._gridIntestazioni.DataSource

                        If dt.Rows.Count > 0 Then

                            Call LoadCombo(Me._cmbListaOrdineSelezionato, dt)

                            ' After Items.Clear the index is -1, so assigning a valid _rowOrdini
                            ' changes the selection and raises SelectedIndexChanged, which loads
                            ' the order's articles and total. Without a current order the total
                            ' shows "0.00" and the combo is blanked.
                            If Me._rowOrdini > -1 Then
                                Me._cmbListaOrdineSelezionato.SelectedIndex = Me._rowOrdini
                            Else
                                Me._txtListaTotOrdine.Text = "0.00"
                                Me._cmbListaOrdineSelezionato.SelectedIndex = -1
                                Me._cmbListaOrdineSelezionato.Text = ""

                                Me.Clear(Me._cmbListaOrdineSelezionato)

                            End If

                        End If

                    End If

                    Me._rowCurrListaArticoli = -1

                    CType(Me.Parent.Controls.Item(BOTTONE_SPOSTA_ORDINE), Button).Enabled = False

                Case 2


                    Me._selectedIndexOnTabControl = 2


                    CType(Me.Parent.Controls.Item(BOTTONE_INSERISCI), Button).Text = _DG("08070507")

                    CType(Me.Parent.Controls.Item(BOTTONE_INSERISCI), Button).Enabled = False
                    CType(Me.Parent.Controls.Item(BOTTONE_CANCELLA), Button).Enabled = False

                    CType(Me.Parent.Controls.Item(BOTTONE_ANNULLA), Button).Text = _DG("08070508")

                    ' Same pattern as the list page, except the combo is loaded from the
                    ' "ORDINI_EVASI" table itself rather than from the grid's DataSource.
                    ' Preselecting _rowOrdini runs the totals handler and therefore CalcoloTotali.
                    Me._cmbTotaliOrdineSelezionato.Items.Clear()

                    If Me._ds.Tables.Contains("ORDINI_EVASI") Then

                        Call LoadCombo(Me._cmbTotaliOrdineSelezionato, Me._ds.Tables("ORDINI_EVASI"))

                        If Me._rowOrdini > -1 Then
                            Me._cmbTotaliOrdineSelezionato.SelectedIndex = Me._rowOrdini
                        Else

                            Me._txtTotaliTotOrdine.Text = "0.00"
                            Me._cmbTotaliOrdineSelezionato.SelectedIndex = -1
                            Me._cmbTotaliOrdineSelezionato.Text = ""
                            Me.Clear(Me._cmbTotaliOrdineSelezionato)

                        End If

                    End If

                    CType(Me.Parent.Controls.Item(BOTTONE_SPOSTA_ORDINE), Button).Enabled = False


            End Select

        Catch ex As Exception
            ' ....... gestione errore...........
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

#End Region

#Region "Metodi Calcoli e totali"

    ''' <summary>
    ''' Reads the order at _rowOrdini of tableNameOrdini. Two stored procedures run on one open
    ''' connection: the first returns taxable and VAT amounts per rate band plus sales total and
    ''' package quantity, shown through VisualizzaTotaliAVideo; the second returns the payment
    ''' description. The article count is then taken from the last-articles table.
    ''' </summary>
    Private Sub CalcoloTotali(ByVal codOrdine As Integer, ByVal tableNameOrdini As String)

        Dim cmd As SqlCommand
        Dim param_paga As SqlParameter
        Dim param_impo_esen As SqlParameter
        Dim param_iva_esen As SqlParameter
        Dim param_impo_dieci As SqlParameter
        Dim param_iva_dieci As SqlParameter
        Dim param_impo_venti As SqlParameter
        Dim param_iva_venti As SqlParameter
        Dim param_impo_quattr As SqlParameter
        Dim param_iva_quattro As SqlParameter
        Dim param_totale_vendita As SqlParameter

        Dim param_totaleQtaConf As SqlParameter
        Dim param_iva21 As SqlParameter

        Dim righeNgl() As DataRow

        Try

            If IsNothing(Me._conn) Then

                _conn = New SqlConnection

            End If

            Me._conn.ConnectionString = GetStringConnection()

            Me._conn.Open()

            cmd = Me._conn.CreateCommand
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "SP_CALCOLO_TOTALI_INEVASI_BY_CODORDINE"

            ' The order code is sent as NChar(16) and the company key from AppParameters as
            ' upper-case NChar(3). Each output parameter starts at 0.0 and is overwritten by the
            ' procedure.
            Call AddParameter(cmd, "@codiceOrdine", ParameterDirection.Input, Me._ds.Tables(tableNameOrdini).Rows(Me._rowOrdini).Item("CODORDINE"), SqlDbType.NChar, 16)

            param_impo_esen = AddParameter(cmd, "@imponibileEsente", ParameterDirection.Output, 0.0, SqlDbType.Float)
            param_iva_esen = AddParameter(cmd, "@ivaEsente", ParameterDirection.Output, 0.0, SqlDbType.Float)

            param_impo_dieci = AddParameter(cmd, "@imponibileDieci", ParameterDirection.Output, 0.0, SqlDbType.Float)
            param_iva_dieci = AddParameter(cmd, "@ivaDieci", ParameterDirection.Output, 0.0, SqlDbType.Float)

            param_impo_venti = AddParameter(cmd, "@imponibileVenti", ParameterDirection.Output, 0.0, SqlDbType.Float)
            param_iva_venti = AddParameter(cmd, "@ivaVenti", ParameterDirection.Output, 0.0, SqlDbType.Float)

            param_impo_quattr = AddParameter(cmd, "@imponibileQuattro", ParameterDirection.Output, 0.0, SqlDbType.Float)
            param_iva_quattro = AddParameter(cmd, "@ivaQuattro", ParameterDirection.Output, 0.0, SqlDbType.Float)

            param_totale_vendita = AddParameter(cmd, "@totaleDiVendita", ParameterDirection.Output, 0.0, SqlDbType.Float)

            Call AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)



            param_totaleQtaConf = AddParameter(cmd, "@totaleQtaConf", ParameterDirection.Output, 0.0, SqlDbType.Float)

            param_iva21 = AddParameter(cmd, "@IVA21", ParameterDirection.Output, False, SqlDbType.Bit)

            cmd.ExecuteNonQuery()

            ' The @IVA21 bit decides which rate label the fourth VAT band gets, both in
            ' VisualizzaTotaliAVideo and later in DatiOrdineEvasi.
            _IVAVENTI = param_iva21.Value

            Call MetodiVari.VisualizzaTotaliAVideo(Me, TAB_NAME_EVASI, _
                                                   param_impo_esen.Value.ToString, param_iva_esen.Value.ToString, _
                                                   param_impo_dieci.Value.ToString, param_iva_dieci.Value.ToString, _
                                                   param_impo_quattr.Value.ToString, param_iva_quattro.Value.ToString, _
                                                   param_impo_venti.Value.ToString, param_iva_venti.Value.ToString, _
                                                   param_totale_vendita.Value.ToString, param_totaleQtaConf.Value.ToString, _
                                                   _IVAVENTI)
            ' The parameters are removed from the totals command, and the payment lookup then uses
            ' a fresh command on the same open connection.
            cmd.Parameters.Clear()

            cmd = Me._conn.CreateCommand
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "SP_SELECT_TIPOLOGIEPAGAMENTI_BYCODE"

            Call AddParameter(cmd, "@code", ParameterDirection.Input, Me._ds.Tables(tableNameOrdini).Rows(Me._rowOrdini).Item("CODPAGAMENTO").ToString, SqlDbType.NChar, 16)

            param_paga = AddParameter(cmd, "@denPagamento", ParameterDirection.Output, "", SqlDbType.NVarChar, 100)

            cmd.ExecuteNonQuery()


            WriteTextValue(Me._txtTipoPagamentoOrdine, param_paga.Value)

            ' Counts this order's rows in the last-articles table whose BTNVEDI is '+' or '-'. For
            ' example, three rows with BTNVEDI '+', '-' and '' give a count of 2. The order code
            ' is inserted into the filter between single quotes.
            righeNgl = Me._ds.Tables(GRIGLIAULTIMIARTICOLI).Select("CODICEORDINE = '" & Me._ds.Tables(tableNameOrdini).Rows(Me._rowOrdini).Item("CODORDINE") & "' AND (BTNVEDI = '+' OR BTNVEDI = '-')")

            WriteTextValue(Me._txtTotArticoliOrdine, righeNgl.Length)


        Catch ex As Exception

            ' ....... gestione errore...........

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        Finally

            ' Runs after success and after failure alike, so the connection is handed back even
            ' when a procedure call throws.
            Call CheckConnection(_conn)

        End Try

    End Sub


#End Region

#Region "Metodi di inserimento dati e stampato"

    ''' <summary>
    ''' With bool True, every input is cleared through ClearInput first. In both cases the deposit
    ''' text is set to "1" and focus moves to startObject, which therefore must be a control.
    ''' </summary>
    Public Sub Clear(ByVal startObject As Object, Optional ByVal bool As Boolean = True)

        If bool = True Then
            Call MetodiVari.ClearInput(Me)
        End If

        Me._cmbDeposito.Text = "1"

        startObject.Focus()

    End Sub

    ''' <summary>
    ''' Public entry for the host to load the header grid. Unlike the other handlers, errors here
    ''' are only traced and not shown to the user.
    ''' </summary>
    Public Sub CallPopolaGridIntestazioneOrdini()

        Try

            Call MetodiGriglie.PopolaGridFromDataTable("ORDINI_EVASI", Me._gridIntestazioni, Me._ds, Me._TablesAlreadyAdded)

        Catch ex As Exception

            ' ....... gestione errore...........

            Call TraceErr(ex, _VG_errRoot, , , _VG_errMode)

        End Try

    End Sub

    ''' <summary>
    ''' Builds the report data for the current order. Company lines come from AppParameters,
    ''' supplier and addressee lines from SP_SELECT_FORNITORI_BYCODORDINE, and every amount is
    ''' copied as text from the totals-page boxes. The amounts therefore reflect the last
    ''' CalcoloTotali run and are empty if the totals page was never shown.
    ''' </summary>
    Public ReadOnly Property DatiOrdineEvasi() As Values.DatiReportDocumentoGenerico
        Get
            Dim myReturn As New Values.DatiReportDocumentoGenerico

            Try

                ' Before global initialisation, the object is returned with only its defaults, and
                ' no field is filled.
                If _VG_inizializzazioneAvvenuta = False Then GoTo exit_function

                Dim strCodeOrdine As String = ""
                Dim strNumOrdine As String = ""
                Dim cmd As SqlCommand

                Dim dr As SqlDataReader

                cmd = Nothing

                myReturn.AziendaR1 = AppParameters.Proprietario
                myReturn.AziendaR2 = AppParameters.ProprietarioIndirizzo
                myReturn.AziendaR3 = AppParameters.ProprietarioCAP & " " & AppParameters.ProprietarioCitta & "(" & AppParameters.ProprietarioProvincia & ")"
                myReturn.AziendaR4 = ""


                myReturn.DestinatarioR1 = ""
                myReturn.DestinatarioR2 = ""
                myReturn.DestinatarioR3 = ""
                myReturn.DestinatarioR4 = ""

                myReturn.PartitaIva = ""
                myReturn.CodiceFiscale = ""

                myReturn.IntestatarioR1 = ""
                myReturn.IntestatarioR2 = ""
                myReturn.IntestatarioR3 = ""
                myReturn.IntestatarioR4 = ""


                ' Without a current order there is no database access, so supplier fields stay
                ' empty and CodiceOrdine and NumeroDocumento are "".
                If Me._rowOrdini <> -1 Then

                    strCodeOrdine = Me._ds.Tables("ORDINI_EVASI").Rows(Me._rowOrdini).Item("CODORDINE").ToString
                    strNumOrdine = Me._ds.Tables("ORDINI_EVASI").Rows(Me._rowOrdini).Item("NUMEROORDINE").ToString

                    If IsNothing(Me._conn) Then

                        _conn = New SqlConnection

                    End If

                    Me._conn.ConnectionString = GetStringConnection()

                    Me._conn.Open()

                    cmd = Me._conn.CreateCommand

                    With cmd

                        '###################################
                        '   #### carico fornitori
                        '###################################

                        .CommandText = "SP_SELECT_FORNITORI_BYCODORDINE"
                        .CommandType = CommandType.StoredProcedure

                        Call AddParameter(cmd, "@CODORDINE", ParameterDirection.Input, strCodeOrdine, SqlDbType.NChar, 16)
                        dr = .ExecuteReader


                        With dr


                            ' The same supplier row fills both the addressee block and the holder
                            ' block. If the procedure returns several rows, the last one read
                            ' wins.
                            Do While .Read

                                myReturn.DestinatarioR1 = .Item("DENOMINAZIONE").ToString
                                myReturn.DestinatarioR2 = .Item("INDIRIZZO").ToString
                                myReturn.DestinatarioR3 = .Item("CAP") & " " & .Item("COMUNE") & " (" & .Item("PROVINCIA") & ")"
                                myReturn.DestinatarioR4 = .Item("MAIL").ToString

                                myReturn.PartitaIva = .Item("PIVA").ToString
                                myReturn.CodiceFiscale = .Item("CFISC").ToString

                                myReturn.IntestatarioR1 = .Item("DENOMINAZIONE").ToString
                                myReturn.IntestatarioR2 = .Item("INDIRIZZO").ToString
                                myReturn.IntestatarioR3 = .Item("CAP") & " " & .Item("COMUNE") & " (" & .Item("PROVINCIA") & ")"
                                myReturn.IntestatarioR4 = .Item("MAIL").ToString

                            Loop

                            ' The reader is closed before the connection is handed to
                            ' CheckConnection.
                            .Close()

                        End With

                    End With

                    Call CheckConnection(_conn)


                End If

                myReturn.CodiceOrdine = strCodeOrdine
                myReturn.CodiceAzienda = AppParameters.Azienda.ToUpper
                myReturn.CodiceCliente = ""
                myReturn.Agente = ""
                myReturn.TipoDocumento = "ORDINE"
                myReturn.NumeroDocumento = strNumOrdine
                ' The document date is the moment the property is read, not a date stored with the
                ' order.
                myReturn.DataDocumento = DateTime.Now.ToString
                myReturn.DescrizionePagamento = Me._txtTipoPagamentoOrdine.Text
                myReturn.BancaAppoggio = ""

                myReturn.Deposito = ""

                myReturn.TotaleMerce = Me._txtTotaleImponibile.Text

                myReturn.ScontoSuTotale = ""
                myReturn.ScontoSuCliente = ""

                myReturn.TotaleNettoMerce = Me._txtTotaleImponibile.Text

                myReturn.Trasporto = ""
                myReturn.Imballo = ""

                myReturn.SpeseBancarie = ""
                myReturn.NumeroSpedizione = ""

                myReturn.DescrizioneIvaR1 = "IVA ESENTE"
                myReturn.DescrizioneIvaR2 = "IVA 4%"
                myReturn.DescrizioneIvaR3 = "IVA 10%"

                ' The fourth VAT band is labelled 21% when _IVAVENTI is True and 22% otherwise.
                ' The other bands have fixed labels and rates.
                myReturn.DescrizioneIvaR4 = IIf(Me._IVAVENTI, "IVA 21%", "IVA 22%")
                myReturn.DescrizioneIvaR5 = ""

                myReturn.ImponibileIvaR1 = Me._txtImponibileEsente.Text
                myReturn.ImponibileIvaR2 = Me._txtImponibileQuattro.Text
                myReturn.ImponibileIvaR3 = Me._txtImponibileDieci.Text
                myReturn.ImponibileIvaR4 = Me._txtImponibileVenti.Text
                myReturn.ImponibileIvaR5 = ""

                ' Rates are fixed strings with comma decimals, matching the band order of the
                ' imponibile and VAT fields: exempt, 4, 10, then the 21 or 22 band.
                myReturn.AliquotaIvaR1 = "0,00"
                myReturn.AliquotaIvaR2 = "4,00"
                myReturn.AliquotaIvaR3 = "10,00"
                myReturn.AliquotaIvaR4 = IIf(Me._IVAVENTI, "21,00", "22,00")
                myReturn.AliquotaIvaR5 = ""

                myReturn.ImportoIvaR1 = Me._txtIvaEsente.Text
                myReturn.ImportoIvaR2 = Me._txtIvaQuattro.Text
                myReturn.ImportoIvaR3 = Me._txtIvaDieci.Text
                myReturn.ImportoIvaR4 = Me._txtIvaVenti.Text
                myReturn.ImportoIvaR5 = ""

                myReturn.TotaleImponibile = Me._txtTotaleImponibile.Text
                myReturn.TotaleIva = Me._txtTotaleIva.Text

                myReturn.SpeseArticolo15 = ""
                myReturn.SpeseBolli = ""

                myReturn.TotaleDocumento = Me._txtTotaleLordoOrdine.Text
                myReturn.AbbuonoAnticipo = ""

                myReturn.TotaleDaPagare = Me._txtTotaleLordoOrdine.Text
                myReturn.ScadenzeEffetti = ""


                myReturn.Vettori = ""

                myReturn.DataRitiroMerce = ""
                myReturn.OraRitiro = ""

                myReturn.Porto = ""
                myReturn.AspettoEsterioreDeiBeni = ""

                myReturn.DataInizioTrasporto = ""
                myReturn.OraInizio = ""
                myReturn.TrasportoACura = ""

                myReturn.CausaleDelTrasporto = ""

                myReturn.NumeroColli = ""
                myReturn.Peso = ""

                ' The order is always marked as a purchase order.
                myReturn.TipoOrdine = Values.TypeOrdine.Ordine_di_Acquisto

            Catch ex As Exception

                ' ....... gestione errore...........
                If Not IsNothing(_conn) AndAlso _conn.State = ConnectionState.Open Then CheckConnection(_conn)

                MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

            End Try

' Reached both by the early GoTo and after normal completion or a caught error, so the caller
' always gets an object.
exit_function:

            Return myReturn


        End Get

    End Property
#End Region


#Region "Metodi di stampa"

    ''' <summary>
    ''' Each print button forwards its click as the matching event with this control as sender,
    ''' leaving the printing itself to the host.
    ''' </summary>
    Private Sub onClickBnStampaHandles(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnStampaReport.Click

        Try

            RaiseEvent onClickBnStampa(Me, e)

        Catch ex As Exception
            ' ....... gestione errore...........

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

    Private Sub onClickBnU88DataFaxHandles(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnU88DataFax.Click

        Try

            RaiseEvent onClickBnU88DataFax(Me, e)

        Catch ex As Exception
            ' ....... gestione errore...........
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub _bnStampaReportTabacchi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnStampaReportTabacchi.Click

        Try

            RaiseEvent onClickBnReportTabacchi(Me, e)

        Catch ex As Exception

            ' ....... gestione errore...........
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

#End Region

End Class
