' Sets up the order-compilation user control and saves what the user enters in it. The constructor
' creates the shared DataSet, resets the selection indexes and flags, assigns every caption and
' lays out the header, last-articles, article-list and alternative-supplier grids. The read-only
' properties expose the current order row, chosen through _rowOrdini, plus the combo and the tab
' control. Inserisci writes either an order header or an order line inside one SQL transaction.
' After the commit it hands the new code and the DataSet to the matching grid-fill routine, and
' the properties then read the updated state.
Imports System.Data.SqlClient
Imports ElriTor


Partial Public Class OrdiniCompilazione
    Inherits System.Windows.Forms.UserControl

#Region "Procedure di inizializzazione per compilazione ordini"

    ''' <summary>
    ''' Everything runs inside one Try, so an exception in any step is reported through MSG_ERR and
    ''' the remaining steps are skipped, but the control is still created.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Try

            ' This call is required by the Windows Form Designer.

            InitializeComponent()
            ' In SHOP mode five controls are hidden; CaricaTesti still assigns their captions
            ' later.
            If ElriTor.GUARDIAN._Mod_SHOP Then
                _bnU88DataFax.Visible = False
                _chk_urgente.Visible = False
                _bnStampaReportTabacchi.Visible = False
                _bn_valori_bollati.Visible = False
                _bnU88Pat.Visible = False
            End If

            With Me
                ' _ds is the single DataSet from which the grids, the properties and Inserisci all
                ' read the ORDINI table.
                _ds = New DataSet
                _isProvByListaArticoli = False
                _TablesAlreadyAdded = False
                _TablesAlreadyAddedGridUltimiArticoli = False
                _TablesAlreadyAddedGridListaArticoli = False
                _tablesAlreadyAddedGridFornitoriAlternativi = False
                _isProvByOrdineAutomatico = False
                _codeVoceCliente = ""
                ' A value of -1 in the row indexes means no row is selected; while _rowOrdini
                ' stays at -1 the three Corrente properties return an empty string.
                _rowCurrListaArticoli = -1
                _rowUltArtIns = -1
                _rowOrdini = -1
                _codArticle = ""
                _countRigheArticoliEliminati = 0
                .FormattazioneCampi()
                ' Starts with no tab selected; Inserisci only acts when tab 0 or 1 is selected. Windows'
                ' tab control then shows and reports its first tab; Mono's keeps -1, so there the
                ' designer's first tab stays selected.
                If Type.GetType("Mono.Runtime") Is Nothing Then _tabCompilazione.SelectedIndex = -1
                _codOrdineForSend = ""
            End With

            ' Add any initialization after the InitializeComponent() call.
            CaricaTesti()

            'Formatto le griglie
            MetodiGriglie.MODFormatGridIntestazioni("ORDINI", _gridIntestazioni, _TablesAlreadyAdded)
            ' Grid layout runs after CaricaTesti, with the flags just reset to False; the
            ' automatic-order flag passed here is always False, because ProvenienzaDaOrdAutomatico
            ' can only be set once the constructor has returned.
            MetodiGriglie.MODFormatGridUltimiArticoli(_gridUltimiArticoli, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico)
            MetodiGriglie.MODFormatGridListaArticoli(_gridLista, _TablesAlreadyAddedGridListaArticoli)
            MODFormatGridFornitoreAlternativo()
        Catch ex As Exception
            MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Assigns every caption, including the control's own Text, from _DG using the sequential codes
    ''' 08050001 to 08050064; one Try covers them all, so an exception on one caption leaves the
    ''' later ones unset.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = _DG("08050001")

                'Labels
                _pgIntestazione.Text = _DG("08050002")
                _pgInsert.Text = _DG("08050003")
                _pgLista.Text = _DG("08050004")
                _pgTotali.Text = _DG("08050005")
                _gbEmittente.Text = _DG("08050006")
                _gbInfoFornitori.Text = _DG("08050007")
                _gbIntestazioneOrdini.Text = _DG("08050008")
                _lblAzienda.Text = _DG("08050009")
                _lblTipologiaPagamento.Text = _DG("08050010")
                _lblNumOrdPrec.Text = _DG("08050011")
                _lblDenominazione.Text = _DG("08050012")
                _lblDataCreazione.Text = _DG("08050013")
                _lblNumOrdine.Text = _DG("08050014")
                _lblIntertTotOrdine.Text = _DG("08050015")
                _gbInfoArt.Text = _DG("08050016")
                _gbInserimentoArt.Text = _DG("08050017")
                _gbGiacenzeArt.Text = _DG("08050018")
                _gbPrzFornAlternativo.Text = _DG("08050019")
                _gbTotQtaArt.Text = _DG("08050020")
                _lblInsertOrdine.Text = _DG("08050021")
                _lblAGIO.Text = _DG("08050022")
                _chkInPromozione.Text = _DG("08050023")
                _lblPreUniVendita.Text = _DG("08050024")
                _lblCliente.Text = _DG("08050025")
                _lblUdm.Text = _DG("08050026")
                _lblQta.Text = _DG("08050027")
                _lblPreTot.Text = _DG("08050028")
                _lblPreUni.Text = _DG("08050029")
                _lblCodiceBarre.Text = _DG("08050030")
                _lblCodice.Text = _DG("08050031")
                _lblDenArticolo.Text = _DG("08050032")
                _lblGiacenze.Text = _DG("08050033")
                _bnCreaOrdineAlternativo.Text = _DG("08050034")
                _lblListaTotOrdine.Text = _DG("08050035")
                _lblListaOrdineSel.Text = _DG("08050036")
                _lblTotaliTotOrdine.Text = _DG("08050037")
                _lblTotaliOrdineSel.Text = _DG("08050038")
                'Group Box TOTALI 
                _gbTotaliInfoOrdine.Text = _DG("08050039")
                _gbTotaliStampe.Text = _DG("08050040")
                _lblTotaliLordo.Text = _DG("08050041")
                _lblTotaliTotaleEsente.Text = _DG("08050042")
                _lblTotaliTotaleQuattro.Text = _DG("08050043")
                _lblTotaliTotaleDieci.Text = _DG("08050044")
                _lblTotaliTotaleVenti.Text = _DG("08050045")
                _lblTotaliIva.Text = _DG("08050046")
                _lblTotaliIvaEsente.Text = _DG("08050047")
                _lblTotaliIvaQuattro.Text = _DG("08050048")
                _lblTotaliIvaDieci.Text = _DG("08050049")
                _lblTotaliIvaVenti.Text = _DG("08050050")
                _lblTotaliImponibile.Text = _DG("08050051")
                _lblTotaliImpEsente.Text = _DG("08050052")
                _lblTotaliImpQuattro.Text = _DG("08050053")
                _lblTotaliImpDieci.Text = _DG("08050054")
                _lblTotaliImpVenti.Text = _DG("08050055")
                _lblTotaliNumArticoli.Text = _DG("08050056")
                _lblTotaliPagamento.Text = _DG("08050057")
                _bnStampaReport.Text = _DG("08050058")
                'Button Stampa
                _bnU88DataFax.Text = _DG("08050059")
                'Group Box Tempistica
                _grbTempistica.Text = _DG("08050060")
                _lblDataRicezione.Text = _DG("08050061")
                'Bottone stampa per i tabacchi
                _bnStampaReportTabacchi.Text = _DG("08050062")
                'Text valori lordi calcolati sul prezzo di vendita
                _lblTotaliLordoPrzVen.Text = _DG("08050063")
                'Group Box totale dettaglio
                _gbTotaliDettaglio.Text = _DG("08050064")
            End With
        Catch ex As Exception
            MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Public Property ProvenienzaDaOrdAutomatico() As Boolean
        Set(ByVal value As Boolean)
            ' Set by the owner after construction; Inserisci passes this flag to
            ' FillGridUltimiArticoli when it refreshes the last-articles grid.
            _isProvByOrdineAutomatico = value
        End Set
        Get
            Return _isProvByOrdineAutomatico
        End Get
    End Property

    Public ReadOnly Property InsertOrdineSelezionato() As ComboBox
        Get
            ' Returns the combo itself, so callers can read or change its items and selection
            ' directly.
            Return _cmbInsertOrdineSelezionato
        End Get
    End Property

    Public ReadOnly Property DenominazioneFornitoreOnCombo() As String
        Get
            ' Uses the combo's SelectedIndex directly as a row index into ORDINI, so the combo
            ' must list orders in the same order as the table rows and an item must be selected
            ' before reading.
            Return _ds.Tables("ORDINI").Rows(_cmbInsertOrdineSelezionato.SelectedIndex).Item("DENOMINAZIONEFORNITORE").ToString
        End Get
    End Property

    Public ReadOnly Property DenominazioneFornitoreCorrente() As String
        Get
            Dim str As String = ""

            If _rowOrdini > -1 Then
                str = _ds.Tables("ORDINI").Rows(_rowOrdini).Item("DENOMINAZIONEFORNITORE").ToString
            End If

            Return str
        End Get
    End Property

    Public ReadOnly Property NumeroOrdineCorrente() As String
        Get
            Dim str As String = ""
            If _rowOrdini > -1 Then
                ' Returned as text, although Inserisci parses the same NUMEROORDINE value back
                ' into an integer.
                str = _ds.Tables("ORDINI").Rows(_rowOrdini).Item("NUMEROORDINE").ToString()
            End If
            Return str
        End Get
    End Property

    Public ReadOnly Property CodiceOrdineCorrente() As String
        Get
            Dim str As String = ""

            If _rowOrdini > -1 Then
                str = _ds.Tables("ORDINI").Rows(_rowOrdini).Item("CODORDINE").ToString
            End If

            Return str
        End Get
    End Property

    Public ReadOnly Property CodiceOrdineForSend() As String
        Get
            ' The constructor sets this to an empty string and Inserisci does not change it.
            Return _codOrdineForSend
        End Get
    End Property


    ''' <summary>
    ''' Property che mi restituisce il valore selezionato sulla tabcontrol di compilazione (vci, intestazione, lista ecc...)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property SelectedIndexOnTabControl() As Short
        Get
            ' Returns the stored _selectedIndexOnTabControl field, not the live
            ' _tabCompilazione.SelectedIndex that TabControl gives access to.
            Return _selectedIndexOnTabControl
        End Get
    End Property

    Public ReadOnly Property TabControl() As TabControl
        Get
            Return _tabCompilazione
        End Get
    End Property

    ''' <summary>
    ''' Saves the current tab's data (or tab scheda's) in one transaction: tab 0 inserts an order header, tab 1
    ''' inserts an article line into the selected order. On any other tab nothing is inserted and
    ''' False is returned.
    ''' </summary>
    Public Function Inserisci(Optional ByVal scheda As Integer = -1) As Boolean
        ' ret stays False unless a branch commits and then refreshes its grid without an
        ' exception.
        Dim ret As Boolean = False
        Dim trans As SqlTransaction = Nothing 'definisco la transazione e il comando per l'inserimento su DB
        Dim cmd As SqlCommand = Nothing

        Try

            ' _conn is kept in a field and created only when it is Nothing; the connection string
            ' for the ORDINI application is assigned again before every Open.
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.ORDINI)
            _conn.Open()

            ' ReadUncommitted allows reads of rows that other transactions have not committed. The
            ' same transaction is passed to the id helpers and to both procedure calls, so each
            ' branch commits or rolls back as one unit.
            trans = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)

            ' scheda overrides the tab. For example, Inserisci(1) saves an article line whatever
            ' tab is showing. With the default of -1 and no tab selected, no case matches, so
            ' nothing is inserted and False is returned.
            Select Case If(scheda = -1, _tabCompilazione.SelectedIndex, scheda)
                Case 0
                    '----------------------------------------------------------------------------
                    cmd = _conn.CreateCommand
                    cmd.CommandText = "SP_INSERT_ORDINI"
                    cmd.CommandType = CommandType.StoredProcedure
                    cmd.Transaction = trans
                    ' The progressive id is taken inside the transaction before the header insert;
                    ' SP_INSERT_CONTATOREORDINI later stores the same value, so the counter and
                    ' the header row are committed or discarded together.
                    _iCount = GetProgIdForCode(_conn, trans)
                    'passo i parameters x la SP
                    AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.Char, 0)
                    AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                    AddParameter(cmd, "@progid", ParameterDirection.Input, _iCount, SqlDbType.Int, 0)
                    ' Int32.Parse throws FormatException on empty or non-numeric text; the Catch
                    ' below then rolls back and reports the error through TraceErr.
                    AddParameter(cmd, "@numeroOrdine", ParameterDirection.Input, Int32.Parse(_txtNOrd.Text), SqlDbType.Int, 0)
                    AddParameter(cmd, "@numerofattura", ParameterDirection.Input, "", SqlDbType.VarChar, 50)
                    AddParameter(cmd, "@datacreazione", ParameterDirection.Input, _dtpDataCreazione.Value, SqlDbType.DateTime, 0)
                    AddParameter(cmd, "@eliminato", ParameterDirection.Input, 0, SqlDbType.Bit, 1)
                    AddParameter(cmd, "@denominazionefornitore", ParameterDirection.Input, _txtDenFornitore.Text, SqlDbType.NVarChar, 0)
                    AddParameter(cmd, "@denominazionepagamento", ParameterDirection.Input, _cmbPagamenti.Text, SqlDbType.NVarChar, 0)
                    AddParameter(cmd, "@denAziendaOrdInt", ParameterDirection.Input, "", SqlDbType.NVarChar, 100)
                    AddParameter(cmd, "@denDepositoAzienda", ParameterDirection.Input, "", SqlDbType.NVarChar, 100)
                    ' Output parameter that receives the new order code; it is read only after the
                    ' commit, to refresh the header grid.
                    Dim oparCode As SqlParameter = AddParameter(cmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                    AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)
                    AddParameter(cmd, "@dataricezione", ParameterDirection.Input, _dtpDataRicezione.Value, SqlDbType.DateTime, 0)
                    'Eseguo la query per l'inserimento dell'intesetazione dell'ordine
                    If cmd.ExecuteNonQuery >= 1 Then
                        ' The parameters are cleared and the same command is reused for the
                        ' counter procedure; it is still bound to the transaction and its
                        ' CommandType is still StoredProcedure.
                        cmd.Parameters.Clear()
                        cmd.CommandText = "SP_INSERT_CONTATOREORDINI"
                        AddParameter(cmd, "@count", ParameterDirection.Input, _iCount, SqlDbType.Int, 0)
                        ' The counter update must affect exactly one row; otherwise the header
                        ' just inserted is rolled back as well.
                        If cmd.ExecuteNonQuery = 1 Then
                            trans.Commit()

                            'Aggiorno la griglia con l'ordine appena caricato
                            MetodiGriglie.FillGridIntestazioni(oparCode.Value.ToString, "ORDINI", _gridIntestazioni, _ds, _TablesAlreadyAdded)
                            'Pulisco il campo del fornitore
                            Clear(_txtDenFornitore, True)
                            ' After a new header no order is current, so the Corrente properties
                            ' return empty strings until a row is selected again.
                            _rowOrdini = -1
                            ret = True
                        Else
                            RollBackTransaction(trans)
                            MSG_ERR(ERRORINSERTONTABLE & " ORDINI", True)
                        End If
                    Else
                        RollBackTransaction(trans)
                        MSG_ERR(ERRORINSERTONTABLE & " ORDINI", True)
                    End If
                    '----------------------------------------------------------------------------
                Case 1
                    cmd = _conn.CreateCommand
                    cmd.CommandText = "SP_INSERT_VOCIINORDINE"
                    cmd.CommandType = CommandType.StoredProcedure
                    cmd.Transaction = trans
                    ' The line id is taken inside the same transaction that inserts the line and,
                    ' when needed, advances its counter.
                    _iVociInOrdineCount = GetProgIdVociInOrdineForCode(_conn, trans)
                    'passo i parameters x la SP
                    AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                    AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                    AddParameter(cmd, "@progid", ParameterDirection.Input, _iVociInOrdineCount, SqlDbType.Int, 0)
                    ' The order number and supplier are read from the ORDINI row at _rowOrdini, so
                    ' an order row must be selected first; with -1 the Rows lookup throws and the
                    ' Catch rolls back.
                    AddParameter(cmd, "@numeroOrdine", ParameterDirection.Input, Int32.Parse(_ds.Tables("ORDINI").Rows(_rowOrdini).Item("NUMEROORDINE").ToString), SqlDbType.Int, 0)
                    AddParameter(cmd, "@denominazioneFornitore", ParameterDirection.Input, _ds.Tables("ORDINI").Rows(_rowOrdini).Item("DENOMINAZIONEFORNITORE").ToString, SqlDbType.NVarChar, 0)
                    ' _codArticle must already hold the chosen article code; the constructor
                    ' leaves it as an empty string.
                    AddParameter(cmd, "@codArticolo", ParameterDirection.Input, _codArticle, SqlDbType.NChar, 16)
                    AddParameter(cmd, "@udm", ParameterDirection.Input, _cmbUnita.Text, SqlDbType.NVarChar, 0)
                    AddParameter(cmd, "@quantita", ParameterDirection.Input, MettiVirgola(_txtQta.Text), SqlDbType.[Float], 0)
                    ' Double.Parse uses the current culture, while the quantity is first passed
                    ' through MettiVirgola.
                    AddParameter(cmd, "@prezzo", ParameterDirection.Input, Double.Parse(_txtPrzAcq.Text), SqlDbType.[Float], 0)
                    AddParameter(cmd, "@denominazioneCliente", ParameterDirection.Input, _cmbClienti.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@ricevuto", ParameterDirection.Input, 0, SqlDbType.[Bit], 1)
                    AddParameter(cmd, "@eliminato", ParameterDirection.Input, 0, SqlDbType.[Bit], 1)
                    AddParameter(cmd, "@inserimentoInRicezione", ParameterDirection.Input, 0, SqlDbType.[Bit], 1)
                    Dim oparCodeVoce As SqlParameter = AddParameter(cmd, "@codiceVoce", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                    Dim oparCodeVoceCliente As SqlParameter = AddParameter(cmd, "@codiceVoceCliente", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                    ' Together with @codiceVoce and @codiceVoceCliente this bit is returned by the
                    ' procedure, and the line counter is advanced only when the bit reports a new
                    ' order line.
                    Dim oparIsNewVoceInOrdine As SqlParameter = AddParameter(cmd, "@isNewVoceInOrdine", ParameterDirection.Output, 0, SqlDbType.Bit, 1)
                    AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)
                    ' The line insert counts as done only when more than one row is affected,
                    ' unlike the header branch's at-least-one test; exactly one affected row leads
                    ' to a rollback.
                    If cmd.ExecuteNonQuery > 1 Then
                        If oparIsNewVoceInOrdine.Value = True Then
                            cmd.Parameters.Clear()
                            cmd.CommandText = "SP_INSERT_CONTATOREVOCIINORDINE"
                            AddParameter(cmd, "@count", ParameterDirection.Input, _iVociInOrdineCount, SqlDbType.Int, 0)
                            ' Only when the counter update affects at least one row is the whole
                            ' line insert committed; otherwise the line is rolled back with the
                            ' counter.
                            If cmd.ExecuteNonQuery >= 1 Then
                                trans.Commit()
                            Else
                                RollBackTransaction(trans)
                                MSG_ERR(ERRORINSERTONTABLE & " ORDINI", True)
                                ' Exit Select skips the grid refresh and the totals, so ret stays
                                ' False.
                                Exit Select
                            End If

                        Else

                            ' When the procedure reports no new order line, the commit happens
                            ' without touching the line counter.
                            trans.Commit()
                        End If


                        'Aggiorno la griglia con il nuovo articolo appena caricato
                        MetodiGriglie.FillGridUltimiArticoli(oparCodeVoce.Value.ToString, oparCodeVoceCliente.Value.ToString, _gridUltimiArticoli, "ORDINI", _rowOrdini, _ds, _codeVoceCliente, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico)
                        Clear(_txtBarcodeArticolo, True)
                        _txtTotArticolo.Text = "0"
                        ' The order total is computed for the current order's CODORDINE after the
                        ' grid refresh, which received _ds, and is then written to the insert-tab
                        ' total field.
                        Dim tmp As Double = CalculateTotOrdine(_ds.Tables("ORDINI").Rows(_rowOrdini).Item("CODORDINE").ToString, _ds)
                        WriteTextValue(_txtInsertTotOrdine, tmp)
                        ' Resets the last-inserted-article index, so no row of the last-articles
                        ' grid counts as current after a save.
                        _rowUltArtIns = -1
                        ret = True
                    Else
                        RollBackTransaction(trans)
                        MSG_ERR(ERRORINSERTONTABLE & " ORDINI", True)
                    End If
            End Select

        Catch ex As Exception
            ' Once the transaction exists, any exception rolls it back; if the exception happens
            ' earlier, for example in Open, only the message is shown.
            If Not IsNothing(trans) Then RollBackTransaction(trans)
            ' A SqlException whose first error message is exactly ERR025 is shown as information
            ' text 08050501 instead of a traced error.
            If TypeOf ex Is SqlException AndAlso CType(ex, SqlException).Errors(0).Message = "ERR025" Then
                MSG_INFO(_DG("08050501"), True)
            Else
                MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End If
        Finally
            ' Runs on every path, after a commit, a rollback or an exception, and after an
            ' unmatched tab as well.
            ElriTor.OLD_FUNCTION.CheckConnection(_conn)
        End Try

        ' True only after a committed insert followed by a successful grid refresh.
        Return ret
    End Function
#End Region

End Class
