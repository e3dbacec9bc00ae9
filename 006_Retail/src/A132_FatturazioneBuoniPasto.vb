' Lets the user pick a voucher issuer and a date range, lists the SCONTRINI_BUONIPASTO rows for
' that issuer, and turns the quantities still to bill into one invoice. Choosing an issuer goes
' through the Emettitore property, which fills the header boxes and unbinds the grid. The query
' button then fills the grid from a stored procedure, and MakeTotal shows the amount due. Clicking
' a row opens a modal detail form, and CallSetRowOnGrid writes the new quantities back into the
' row that _rowSelected marks while that form is open. Registering runs in one transaction on
' _conn: totals, a report preview, a confirmation, the invoice header (which sets _codFattura),
' then one line per voucher row with a positive quantity, all rolled back if any step fails.
Imports System.Data.SqlClient
Imports ElriTor
Imports ElriTor.Values
Imports ElriTor.OLD_FUNCTION

Public Class A132_FatturazioneBuoniPasto

#Region " Codice generato da Progettazione Windows Form "

    ''' <summary>
    ''' Resizes the form's controls to the screen; created in the constructor and disposed in
    ''' Me_FormClosed, so it lives exactly as long as the form.
    ''' </summary>
    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm = Nothing

#End Region

#Region " Const and Vars"
    ''' <summary>
    ''' Kept as a constant with the form's own name; MSGPREFX below is the prefix glued in front of
    ''' a four-digit suffix to look up every caption and message of this form through _DG.
    ''' </summary>
    Private Const NOMEFORM As String = "A132_FatturazioneBuoniPasto"
    Private Const MSGPREFX As String = "0028"

    'Variabili globali che contengono i riferimenti alla form da aprire
    Private _contenitoreMDI As Form = Nothing
    ''' <summary>
    ''' MDI placement received by the constructor; when no MDI container is passed, both offsets are
    ''' forced back to 0 so the rescaler gets no extra shift.
    ''' </summary>
    Private _chiamante As Object = Nothing
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Holds the SCONTRINI_BUONIPASTO table the grid is bound to; CallSetRowOnGrid edits its rows
    ''' in place by table index.
    ''' </summary>
    Private _ds As DataSet
    Private _da As SqlDataAdapter
    ''' <summary>
    ''' Connection shared by the query and the registration; each handler sets its connection
    ''' string, opens it and hands it to CheckConnection in Finally.
    ''' </summary>
    Private _conn As SqlConnection

    ''' <summary>
    ''' Value of the progressive id read by GetProgIdForCode, kept here only so
    ''' IncrementaContatoreFatture can send it right after the invoice insert.
    ''' </summary>
    Private _iCount As Integer
    ''' <summary>
    ''' Issuer chosen through the Emettitore property; its codice gates the query and the
    ''' registration, and its other fields feed the report.
    ''' </summary>
    Private _emettitore As EmittenteBuoniPasto
    ''' <summary>
    ''' Values of the row last clicked in the grid, copied before the detail form opens and passed
    ''' to it.
    ''' </summary>
    Private _codScontrino As String
    Private _taglio As String
    Private _qtaIniziale As Double
    Private _qtaDaFatturare As Double
    Private _qtaEsclusa As Double
    Private _codFattura As String

    ''' <summary>
    ''' Number and date of the invoice being prepared, filled by GetAnaDocumentoNew and used both
    ''' for the preview and for the insert.
    ''' </summary>
    Private _newFatt As AnaDocumento
    Private _frmViewer As ReportViewer
    ''' <summary>
    ''' Totals per VAT band returned by FindTotalsForReports, stored as strings and parsed back to
    ''' Decimal by the Get... total functions.
    ''' </summary>
    Private _structTotali As RiepilogoTotali

    ''' <summary>
    ''' Goods total and discount or surcharge amount from the same stored procedure; the variation
    ''' is also shown on the report as the discounted amount.
    ''' </summary>
    Private _totaleMerce As String
    Private _totaleVariazioneSuFattura As Decimal
    ''' <summary>
    ''' Bank charges and advance rebate start at 0 in the constructor and are only read in the shown
    ''' code, so they add nothing to the totals unless set elsewhere.
    ''' </summary>
    Private _speseBancarie As Decimal
    Private _abbuonoAnticipo As Decimal

    ''' <summary>
    ''' Table row index of the row whose detail form is open, or -1 when none is; CallSetRowOnGrid
    ''' does nothing while it is -1.
    ''' </summary>
    Private _rowSelected As Integer
    Private _totScorporato As Decimal

#End Region

#Region " Initialize "

    ''' <summary>
    ''' Builds the form, formats the grid before any data arrives, attaches it to the MDI container
    ''' when one is given, and sets a clean starting state; any failure is traced and shown rather
    ''' than thrown to the caller.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        Try
            'Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            'Aggiunge le eventuali proprietà dopo la chiamata a InitializeComponent

            'FORMATTA LA GRIGLIA
            FormattaGriglia()
            ' Under Mono the grid starts bound to an empty list, as _gridBuoni_DataSourceChanged keeps it
            _gridBuoni_DataSourceChanged(_gridBuoni, EventArgs.Empty)

            'Impostazione MDI parent
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 756
                .Height = 487
                ' Resets the font size to 8.25 points while keeping the designer's family and
                ' style, so the rescaler starts from a known size.
                .Font = New System.Drawing.Font(.Font.FontFamily, CType(8.25D, Single), .Font.Style)
                .Location = New System.Drawing.Point(0, 0)
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' Passes a 1024 x 768 reference together with the form's own 756 x 487 size, and folds
            ' the MDI offsets into the title-height and border-width values so a child form is
            ' placed below and beside the container's frame.
            _CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me, 1024, 768, ElriTor.Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, ElriTor.Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, ElriTor.Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, ElriTor.Libreria_Impostazioni._VG_SCALING_offsetFonts, ElriTor.Libreria_Impostazioni._VG_SCALING_antisbordo, 756, 487)
            'Imposto titolo, immagini e tooltip
            CaricaImmagini()
            CaricaTesti()

            With Me
                ._ds = New DataSet
                ' An empty issuer code makes the query and registration buttons do nothing until
                ' an issuer is chosen.
                ._emettitore.codice = ""
                ._speseBancarie = 0
                ._abbuonoAnticipo = 0
                ._rowSelected = -1
                ' Shows a zero total in the comma-decimal form until MakeTotal computes a real
                ' one.
                ._txtTotaleFattura.Text = "0,00"
            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Defines one table style for the voucher grid; its MappingName must equal the table name used
    ''' by the query and by the Mono empty table, or the grid would fall back to default columns.
    ''' </summary>
    Private Sub FormattaGriglia()

        Try
            Dim ts As New DataGridTableStyle
            With ts
                .MappingName = "SCONTRINI_BUONIPASTO"
                GestioneColoriApplicativo.StileGrigliaGeneralizzato(ts)
            End With
            Dim scontrino As New DataGridTextBoxColumn
            Dim code As New DataGridTextBoxColumn
            Dim taglio As New DataGridTextBoxColumn
            Dim qtaIniz As New DataGridTextBoxColumn
            Dim qtaDaFattur As New DataGridTextBoxColumn
            Dim qtaEsclusi As New DataGridTextBoxColumn
            With scontrino
                .MappingName = "CODSCONTRINO"
                .HeaderText = ElriTor.Libreria_Impostazioni._DG("00280501")
                .Width = 150
                .ReadOnly = True
            End With
            ts.GridColumnStyles.Add(scontrino)
            With code
                .MappingName = "CODEMITTENTE"
                .HeaderText = ElriTor.Libreria_Impostazioni._DG("00280502")
                ' Width 0 keeps the issuer code in the style, so its column mapping exists,
                ' without showing it to the user.
                .Width = 0
                .ReadOnly = True
            End With
            ts.GridColumnStyles.Add(code)
            With taglio
                .MappingName = "TAGLIO"
                .HeaderText = ElriTor.Libreria_Impostazioni._DG("00280503")
                .Width = 100
                .ReadOnly = True
            End With
            ts.GridColumnStyles.Add(taglio)
            With qtaIniz
                .MappingName = "QTAINIZIALE"
                .HeaderText = ElriTor.Libreria_Impostazioni._DG("00280504")
                .Width = 100
                .ReadOnly = True
            End With
            ts.GridColumnStyles.Add(qtaIniz)
            With qtaDaFattur
                .MappingName = "QTADAFATTURARE"
                .HeaderText = ElriTor.Libreria_Impostazioni._DG("00280505")
                .Width = 100
                .ReadOnly = True
            End With
            ts.GridColumnStyles.Add(qtaDaFattur)
            With qtaEsclusi
                .MappingName = "QTAESCLUSI"
                .HeaderText = ElriTor.Libreria_Impostazioni._DG("00280506")
                .Width = 95
                .ReadOnly = True
            End With
            ts.GridColumnStyles.Add(qtaEsclusi)
            ' Clearing first means a second call would replace the style instead of adding a
            ' duplicate with the same mapping name.
            _gridBuoni.TableStyles.Clear()
            _gridBuoni.TableStyles.Add(ts)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Funzione che carica le immagini all'interno dell'oggetto
    ''' </summary>
    Private Sub CaricaImmagini()
        Try

        Catch ex As Exception
            'gestione errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Funzione che carica le scritte fisse e il titolo
    ''' </summary>
    Private Sub CaricaTesti()

        ' Every caption is looked up through _DG with the form prefix plus a four-digit suffix;
        ' the title is padded with three spaces before the text.
        Try
            With Me
                .Text = "   " + ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0001")
                ._gbAnaCliente.Text = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0002")
                ._gbPeriodo.Text = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0003")
                ._gbTipoStampa.Text = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0004")
                ._gbTotaleFattura.Text = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0005")
                ._lblCodice.Text = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0006")
                ._bnRicEmettitore.Text = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0007")
                ._lblDenominazione.Text = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0008")
                ._lblIva.Text = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0009")
                ._lblCodFiscale.Text = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0010")
                ._lblVia.Text = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0011")
                ._lblComune.Text = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0012")
                ._lblAnalizzzaDalla.Text = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0013")
                ._lblAlla.Text = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0015")
                ._bnQuery.Text = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0017")
                ._rbDettagliata.Text = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0018")
                ._rbSemplificata.Text = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0019")
                ._bnRegistra.Text = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0020")
                ._bnAnnulla.Text = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0021")
                ._lblSconto.Text = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0022")
                ._lblMaggiorazione.Text = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0023")
                ._lblAliqSconto.Text = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0024")
                ._lblAliqMaggiorazione.Text = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0025")
            End With
        Catch ex As Exception
            'gestione errore
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
#End Region

#Region " Closing Functions "

    ''' <summary>
    ''' Intercetta l'evento del closing form e verifica se esistono pagine non salvate e quindi eseguibile
    ''' un override del closing
    ''' </summary>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Asks for confirmation only when at least one text or combo box still holds something;
        ' answering no cancels the close.
        Try

            ' AndAlso ensures the question is shown only when there is typed data; with all boxes
            ' empty the form closes without asking.
            If CheckSomeTextIsNotEmpty() AndAlso Not VisualizzazioneMessaggi.MSG_QUESTION(ElriTor.Libreria_Impostazioni.WARNINGCANCELOPERATIONONCLOSING, True) Then
                e.Cancel = True
                Exit Sub
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
            Exit Sub
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            ' Releases the rescaler built in the constructor; setting it to Nothing prevents reuse
            ' after close.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            '' Forza il GC per cancellare le form porb
            If Not GestioneMemoria.Clean_GC Then
                ' A failed memory clean is turned into an exception so it reaches the same
                ' trace-and-show path as any other error.
                Throw New Exception(ElriTor.Libreria_Impostazioni.ERROR_CLEAR_HM)
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
            Exit Sub
        End Try
    End Sub

#End Region

#Region " Private Function "

    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try

            ' Closing goes through Me_Closing, so unsaved input still triggers the confirmation.
            Me.Close()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' With flag True wipes every input on the form through ClearInput, then moves the focus to the
    ''' given control.
    ''' </summary>
    Private Sub Clear(ByRef ctr As Control, Optional ByVal flag As Boolean = True)
        If flag Then
            ElriTor.OLD_FUNCTION.ClearInput(Me)
        End If
        ctr.Focus()
    End Sub

    ''' <summary>
    ''' Opens the generic search in issuer mode; the chosen issuer is expected to arrive through the
    ''' Emettitore property while the dialog is modal.
    ''' </summary>
    Private Sub _bnRicEmettitore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicEmettitore.Click
        Try
            Dim frmRicerca As New Z010_RicercaGeneralizzata(Me, Nothing, Decimal.Zero, Decimal.Zero, "EMITTENTIBUONIPASTO", ElriTor.Values.ValueCallerToReturned.EmittentiBuoniPasto, ElriTor.Values.ModalityQuery.FATTURAZIONE_BUONI_PASTO, "", ElriTor.Values.Applicativo.Retail)
            frmRicerca.ShowDialog(Me)
            frmRicerca.Dispose()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the voucher rows for the chosen issuer and dates into a new DataSet, binds them to the
    ''' grid and refreshes the total; nothing is queried when no issuer is set.
    ''' </summary>
    Private Sub _bnQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnQuery.Click
        Cursor.Current = Cursors.WaitCursor
        Dim scmd As SqlCommand = Nothing
        Try
            Dim errCode As Short = 0
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
            _conn.Open()
            ' In Visual Basic a string compared with Nothing also matches an empty string, so both
            ' an unset and an empty issuer code skip the query.
            If Not _emettitore.codice = Nothing Then
                scmd = _conn.CreateCommand
                With scmd
                    .CommandText = "SP_SELECT_BUONIPASTO_FOR_FATTURAZIONE_BYCODEMETTITORE"
                    .CommandType = CommandType.StoredProcedure
                    ' Dates go as SmallDateTime and the issuer code as a 16-character NChar, the
                    ' same set of parameters that InsertBuoniInFattura sends later to re-read
                    ' these rows.
                    AddParameter(scmd, "@dataInizioRicerca", ParameterDirection.Input, _dtpDalladata.Value, SqlDbType.SmallDateTime, 0)
                    AddParameter(scmd, "@dataFineRicerca", ParameterDirection.Input, _dtpAlladata.Value, SqlDbType.SmallDateTime, 0)
                    AddParameter(scmd, "@codemittente", ParameterDirection.Input, _emettitore.codice, SqlDbType.NChar, 16)
                End With
                _da = New SqlDataAdapter(scmd)
                _ds = New DataSet
                If _ds.Tables.Contains("SCONTRINI_BUONIPASTO") Then _ds.Tables.Remove("SCONTRINI_BUONIPASTO")
                _da.Fill(_ds, "SCONTRINI_BUONIPASTO")
                ' Binding to the table named like the style applies the formatted columns; the
                ' assignment also raises DataSourceChanged, where the Mono handling runs.
                _gridBuoni.DataSource = _ds.Tables("SCONTRINI_BUONIPASTO")
                ' MakeTotal opens its own connection, so the total is computed even while _conn is
                ' still open here; a non-zero code brings up the generic totals error.
                MakeTotal(errCode)
                Select Case errCode
                    Case 0
                    Case Else
                        VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni.ERROR_CONTISCONTRINO_ON_DOCUMENTISTICAFORM, True)
                End Select
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
            Cursor.Current = Cursors.Default
        Finally
            CheckConnection(_conn)
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ' Under Mono the grid is never left unbound (it shows an empty list instead, named as its style: Mono's DataGrid bound to a table with no style of its name clears the columns of the style in use) and its table offers no new row (Mono's DataGrid, unbound or offering a new row in an empty table, throws when it gets or loses the focus); bound again once its table offers none, as Mono's DataGrid otherwise leaves its editor on the first cell, which takes the first click
    Private Sub _gridBuoni_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _gridBuoni.DataSourceChanged
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso _gridBuoni.DataSource Is Nothing Then _gridBuoni.SetDataBinding(New DataTable("SCONTRINI_BUONIPASTO"), "")
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso CType(_gridBuoni.DataSource, DataTable).DefaultView.AllowNew Then CType(_gridBuoni.DataSource, DataTable).DefaultView.AllowNew = False : _gridBuoni.SetDataBinding(_gridBuoni.DataSource, "")
    End Sub

    ''' <summary>
    ''' Opens the detail form for the clicked data row; clicks outside a column or outside the
    ''' visible rows are ignored.
    ''' </summary>
    Private Sub _gridBuoni_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridBuoni.MouseDown
        Try
            Dim hti As DataGrid.HitTestInfo = _gridBuoni.HitTest(e.X, e.Y)
            Dim currRow As Integer = hti.Row
            ' HitTest gives column -1 for clicks on headers, borders or empty space, so only cell
            ' clicks go on.
            If hti.Column = -1 Then
                Exit Sub
            End If

            Dim dt As New DataTable

            ' Only a DataTable source is handled, the type the query and the Mono handler bind.
            If _gridBuoni.DataSource.GetType.ToString.Equals("System.Data.DataTable") Then
                dt = _gridBuoni.DataSource
                ' The hit row is an index into the sorted, filtered view, so it is checked against
                ' the view count, not the table count.
                If Not (currRow > -1 And currRow < dt.DefaultView.Count) Then Exit Sub
                ' Converts the view index to a table index so later writes land on the right row:
                ' if a sort shows table row 3 first, view row 0 becomes 3.
                currRow = dt.Rows.IndexOf(dt.DefaultView(currRow).Row)
                _codScontrino = dt.Rows(currRow).Item("CODSCONTRINO").ToString
                ' TAGLIO is parsed and kept as text, then turned back into Double for the detail
                ' form.
                _taglio = CStr(Double.Parse(dt.Rows(currRow).Item("TAGLIO").ToString))
                _qtaIniziale = Double.Parse(dt.Rows(currRow).Item("QTAINIZIALE").ToString)
                _qtaDaFatturare = Double.Parse(dt.Rows(currRow).Item("QTADAFATTURARE").ToString)
                _qtaEsclusa = Double.Parse(dt.Rows(currRow).Item("QTAESCLUSI").ToString)
                ' Set just before the modal form so CallSetRowOnGrid can update this row while the
                ' form is open; reset to -1 once it closes.
                _rowSelected = currRow
                Dim frm As New A133_FatturazioneBuoniPastoDati(Me, Nothing, Decimal.Zero, Decimal.Zero, _codScontrino, _emettitore.codice, _qtaDaFatturare, _qtaEsclusa, CType(_taglio, Double))
                With frm
                    .ShowDialog(Me)
                End With
                frm.Dispose()
            End If
            dt.Dispose()
            _rowSelected = -1

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the quantities chosen in the detail form into the marked row, repaints the grid,
    ''' recomputes the total and puts the cursor back on the row; ignored when no row is marked.
    ''' </summary>
    Public Sub CallSetRowOnGrid(ByVal qtaEsclusi As Double, ByVal qtaDaFatturare As Double)
        Try
            Dim errCode As Short = 0
            If _rowSelected > -1 Then
                ' _rowSelected is a table row index, taken from the view in _gridBuoni_MouseDown,
                ' so the table's Rows collection is indexed directly.
                _ds.Tables("SCONTRINI_BUONIPASTO").Rows(_rowSelected)("QTAESCLUSI") = qtaEsclusi
                _ds.Tables("SCONTRINI_BUONIPASTO").Rows(_rowSelected)("QTADAFATTURARE") = qtaDaFatturare
                _gridBuoni.SuspendLayout()
                _gridBuoni.Refresh()
                _gridBuoni.ResumeLayout()
                ' The total is recomputed by the stored procedure, not summed from the grid.
                MakeTotal(errCode)
                Select Case errCode
                    Case 0
                    Case Else
                        VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni.ERROR_CONTISCONTRINO_ON_DOCUMENTISTICAFORM, True)
                End Select
                _gridBuoni.CurrentRowIndex = _rowSelected
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True as soon as any TextBox or ComboBox, either directly on the form or inside a
    ''' GroupBox placed on the form, holds text; used by Me_Closing to decide whether to ask before
    ''' closing.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            For Each ctr As Control In Me.Controls
                ' Type names are compared exactly, so controls derived from TextBox or ComboBox,
                ' and group boxes nested deeper, are not looked at.
                If ctr.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    'controllo i controlli del GroupBox
                    For Each ctrChild As Control In ctr.Controls()
                        If (ctrChild.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or ctrChild.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) Then
                            If Not ctrChild.Text = "" Then Return True
                        End If
                    Next
                    Continue For
                End If

                For Each ctrForm As Control In Me.Controls
                    If (ctrForm.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or ctrForm.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) Then
                        If Not ctrForm.Text = "" Then Return True
                    End If
                Next
            Next

            ' Reached only when every inspected box is empty; an exception shows the error and the
            ' function yields its default False.
            Return False

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Function

    ''' <summary>
    ''' Recomputes the totals on a short-lived connection inside its own transaction and writes the
    ''' amount due into the total box; on an exception the code is set to -1 and the error is traced
    ''' but not shown, leaving the message to the caller.
    ''' </summary>
    Private Sub MakeTotal(ByRef errCode As Short)
        Dim sconn As SqlConnection
        Dim scmd As SqlCommand = Nothing
        Dim trans As SqlTransaction
        sconn = Nothing
        Try
            If IsNothing(sconn) Then
                sconn = New SqlConnection
            End If
            sconn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
            sconn.Open()
            ' Read-uncommitted lets the total read rows that other sessions have not committed
            ' yet, so it does not wait on their locks.
            trans = sconn.BeginTransaction(IsolationLevel.ReadUncommitted)
            scmd = sconn.CreateCommand
            FindTotalsForReports(scmd, trans, errCode)
            ' Amount due is built by a chain: imponibile plus bank charges, plus all VAT bands,
            ' minus advance rebate; with ImpDieci 100, IvaDieci 10 and all other values 0 the box
            ' shows 110.
            _txtTotaleFattura.Text = GetTotDaPagare(errCode)
            ' errCode is ByRef and shared by both calls above, so a failure in either one rolls
            ' back and shows the message.
            Select Case errCode
                Case 0
                    trans.Commit()
                Case Else
                    trans.Rollback()
                    VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni.ERROR_CONTISCONTRINO_ON_DOCUMENTISTICAFORM, True)
            End Select
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            errCode = -1
            Cursor.Current = Cursors.Default
        Finally
            CheckConnection(sconn)
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Creates the invoice for the current issuer and period, then links every voucher row with a
    ''' quantity to bill; every step runs in one transaction on _conn, and any failure or a no at
    ''' the confirmation rolls everything back.
    ''' </summary>
    Private Sub _bnRegistra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRegistra.Click
        Cursor.Current = Cursors.WaitCursor
        Dim scmd As SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
            _conn.Open()
            If Not _emettitore.codice = Nothing Then
                ' Repeats the empty check explicitly; both conditions must pass before a
                ' transaction is opened.
                If Not _emettitore.codice.Equals("") Then
                    ' This transaction is handed to every write below; nothing is stored until the
                    ' Commit at the end.
                    Dim trans As SqlTransaction = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)
                    scmd = _conn.CreateCommand
                    Dim errCode As Short = 0
                    ' The invoice number and date are read on a separate connection outside the
                    ' transaction, so they exist before the preview.
                    _newFatt = GetAnaDocumentoNew(errCode)
                    Select Case errCode
                        Case 0
                        Case Else
                            VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni.ERROR_CONTISCONTRINO_ON_DOCUMENTISTICAFORM, True)
                            Exit Sub
                    End Select
                    ' Totals are recalculated inside the transaction so the preview and the stored
                    ' invoice use the same values.
                    FindTotalsForReports(scmd, trans, errCode)
                    Select Case errCode
                        Case 0
                        Case Else
                            trans.Rollback()
                            VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni.ERROR_CONTISCONTRINO_ON_DOCUMENTISTICAFORM, True)
                            Exit Sub
                    End Select

                    ' The preview is modal and runs before the question, so the user sees the
                    ' invoice before deciding to save it.
                    StampaReportFatturaDifferitaDettagliata()
                    Dim question As String = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0508")
                    ' Answering no rolls back and leaves the grid and inputs as they are.
                    If Not VisualizzazioneMessaggi.MSG_QUESTION(question, True) Then
                        trans.Rollback()
                        Exit Sub
                    End If

                    ' InsertFattura must run before InsertBuoniInFattura, because it sets
                    ' _codFattura, which every voucher line is written with.
                    ' A -2 means InsertFattura already showed its own message.
                    InsertFattura(scmd, trans, errCode)
                    Select Case errCode
                        Case 0
                        ' A -2 from InsertFattura means it already showed its own message, so only
                        ' the rollback is needed.
                        Case -2
                            trans.Rollback()
                            Exit Sub
                        Case Else
                            trans.Rollback()
                            VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni.ERROR_GENERAL, True)
                            Exit Sub
                    End Select

                    ' Set by InsertBuoniInFattura when at least one voucher line is written; an
                    ' invoice without lines is never committed.
                    Dim documentoEsplosoInserito As Boolean = False

                    InsertBuoniInFattura(scmd, trans, documentoEsplosoInserito, errCode)
                    Select Case errCode
                        Case 0
                        Case -2
                            trans.Rollback()
                            Exit Sub
                        ' Only -1 gets the generic message here, because -2 comes from
                        ' InsertTaglio after its own message.
                        Case -1
                            trans.Rollback()
                            VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni.ERROR_GENERAL, True)
                            Exit Sub
                    End Select
                    ' When every row has a QTADAFATTURARE of 0, no line is written and the whole
                    ' invoice is rolled back.
                    If Not documentoEsplosoInserito Then
                        trans.Rollback()
                        VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni.ERROR_ON_INSERT_FATTURA_ON_FATTBUONIFORM, True)
                        Exit Sub
                    End If

                    trans.Commit()

                    ' After the commit the inputs are cleared, the grid unbound and the issuer
                    ' reset, so a new issuer must be chosen before the same vouchers can be
                    ' queried again.
                    Clear(_bnRicEmettitore, True)
                    _gridBuoni.DataSource = Nothing
                    ' The cancel button caption changes once an invoice is saved, using message
                    ' 0509.
                    _bnAnnulla.Text = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0509")
                    _emettitore = Nothing

                End If
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
            Cursor.Current = Cursors.Default

        Finally
            CheckConnection(_conn)
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Runs the totals stored procedure on the given command and transaction, reading dates, issuer
    ''' and the four discount and surcharge boxes, and stores the returned amounts in the form
    ''' fields; any failure sets errCode to -1 and is traced, not shown.
    ''' </summary>
    Private Sub FindTotalsForReports(ByVal cmd As SqlClient.SqlCommand, ByRef trans As SqlClient.SqlTransaction, ByRef errCode As Short)
        Try
            With cmd
                .CommandText = "SP_CALCOLO_TOTALI_FOR_FATTURAZIONE_BUONIPASTO"
                .CommandType = CommandType.StoredProcedure
                ' Binding the command to the caller's transaction is required, because a command
                ' on a connection with an open transaction must belong to it.
                .Transaction = trans
                AddParameter(cmd, "@dataInizioRicerca", ParameterDirection.Input, _dtpDalladata.Value, SqlDbType.SmallDateTime, 0)
                AddParameter(cmd, "@dataFineRicerca", ParameterDirection.Input, _dtpAlladata.Value, SqlDbType.SmallDateTime, 0)
                AddParameter(cmd, "@codemittente", ParameterDirection.Input, _emettitore.codice, SqlDbType.NChar, 16)
                ' Empty boxes are sent as 0; non-empty ones are parsed with Double.Parse, so text
                ' that is not a number throws and ends in errCode -1.
                If _txtSconto.Text.Equals("") Then
                    AddParameter(cmd, "@sconto", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                Else
                    AddParameter(cmd, "@sconto", ParameterDirection.Input, Double.Parse(_txtSconto.Text), SqlDbType.Float, 0)
                End If
                If _txtMaggiorazione.Text.Equals("") Then
                    AddParameter(cmd, "@maggiorazione", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                Else
                    AddParameter(cmd, "@maggiorazione", ParameterDirection.Input, Double.Parse(_txtMaggiorazione.Text), SqlDbType.Float, 0)
                End If
                If _txtAliqSconto.Text.Equals("") Then
                    AddParameter(cmd, "@aliqsconto", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                Else
                    AddParameter(cmd, "@aliqsconto", ParameterDirection.Input, Double.Parse(_txtAliqSconto.Text), SqlDbType.Float, 0)
                End If
                If _txtAliqMaggiorazione.Text.Equals("") Then
                    AddParameter(cmd, "@aliqmaggiorazione", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                Else
                    AddParameter(cmd, "@aliqmaggiorazione", ParameterDirection.Input, Double.Parse(_txtAliqMaggiorazione.Text), SqlDbType.Float, 0)
                End If
                ' Each output parameter is created with 0.0 only to give it a type; its value is
                ' read back after ExecuteNonQuery.
                Dim pImpEsente As SqlParameter = AddParameter(cmd, "@imponibileEsente", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
                Dim pIvaEsente As SqlParameter = AddParameter(cmd, "@ivaEsente", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
                Dim pImpDieci As SqlParameter = AddParameter(cmd, "@imponibileDieci", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
                Dim pIvaDieci As SqlParameter = AddParameter(cmd, "@ivaDieci", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
                Dim pImpVenti As SqlParameter = AddParameter(cmd, "@imponibileVenti", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
                Dim pIvaVenti As SqlParameter = AddParameter(cmd, "@ivaVenti", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
                Dim pImpQuattro As SqlParameter = AddParameter(cmd, "@imponibileQuattro", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
                Dim pIvaQuattro As SqlParameter = AddParameter(cmd, "@ivaQuattro", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
                Dim pMerce As SqlParameter = AddParameter(cmd, "@totaleMerce", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
                Dim pVarSuTotale As SqlParameter = AddParameter(cmd, "@varSuTotale", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
                Dim pTotScontato As SqlParameter = AddParameter(cmd, "@totScontato", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
                Dim pTotScorporato As SqlParameter = AddParameter(cmd, "@totScorporato", ParameterDirection.Output, 0.0, SqlDbType.Float, 0)
                .ExecuteNonQuery()
                ' Band amounts are kept as the parameters' text, and the Get... total functions
                ' parse them back to Decimal.
                _structTotali.ImpDieci = pImpDieci.Value.ToString
                _structTotali.ImpEsente = pImpEsente.Value.ToString
                _structTotali.ImpQuattro = pImpQuattro.Value.ToString
                _structTotali.ImpVenti = pImpVenti.Value.ToString
                _structTotali.IvaDieci = pIvaDieci.Value.ToString
                _structTotali.IvaEsente = pIvaEsente.Value.ToString
                _structTotali.IvaQuattro = pIvaQuattro.Value.ToString
                _structTotali.IvaVenti = pIvaVenti.Value.ToString
                _totaleMerce = pMerce.Value.ToString
                _totaleVariazioneSuFattura = Decimal.Parse(pVarSuTotale.Value.ToString)
                _totScorporato = Decimal.Parse(CStr(pTotScorporato.Value))
            End With
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try

    End Sub

    ''' <summary>
    ''' Re-reads the voucher rows from the database with the same search as the query and writes one
    ''' invoice line for each row with QTADAFATTURARE above 0, through pCmd in the caller's
    ''' transaction; fInserted becomes True once any line is sent.
    ''' </summary>
    Private Sub InsertBuoniInFattura(ByVal pCmd As SqlClient.SqlCommand, ByVal trans As SqlTransaction, ByRef fInserted As Boolean, ByRef errCode As Short)
        Dim sconn As SqlConnection = Nothing
        Dim scmd As SqlCommand = Nothing
        Try
            If IsNothing(sconn) Then
                ' The reader runs on its own connection because a SqlConnection cannot run the
                ' insert command on _conn while a reader is open on it.
                sconn = New SqlConnection
            End If
            sconn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
            sconn.Open()
            scmd = sconn.CreateCommand
            With scmd
                .CommandText = "SP_SELECT_BUONIPASTO_FOR_FATTURAZIONE_BYCODEMETTITORE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(scmd, "@dataInizioRicerca", ParameterDirection.Input, _dtpDalladata.Value, SqlDbType.SmallDateTime, 0)
                AddParameter(scmd, "@dataFineRicerca", ParameterDirection.Input, _dtpAlladata.Value, SqlDbType.SmallDateTime, 0)
                AddParameter(scmd, "@codemittente", ParameterDirection.Input, _emettitore.codice, SqlDbType.NChar, 16)
            End With
            ' Only the command text and type are set here; InsertTaglio clears and rebuilds the
            ' parameters for every row.
            With pCmd
                .Transaction = trans
                .CommandText = "SP_INSERT_SCONTRINI_BUONIPASTO_FATTUREEMESSE"
                .CommandType = CommandType.StoredProcedure
            End With
            Dim dr As SqlDataReader = scmd.ExecuteReader
            With dr
                Do While .Read
                    ' Rows with nothing left to bill are skipped, so a fully excluded row adds no
                    ' line.
                    If Double.Parse(dr("QTADAFATTURARE").ToString) > 0 Then
                        InsertTaglio(dr("CODSCONTRINO").ToString, Double.Parse(dr("TAGLIO").ToString), Double.Parse(dr("QTAINIZIALE").ToString), Double.Parse(dr("QTAESCLUSI").ToString), Double.Parse(dr("QTADAFATTURARE").ToString), pCmd, errCode)
                        fInserted = True
                    End If
                Loop
                .Close()
            End With

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            errCode = -1

        Finally
            CheckConnection(sconn)

        End Try

    End Sub

    ''' <summary>
    ''' Inserts one invoice line for a voucher row through pCmd, linking it to _codFattura and
    ''' stamping the operator and company; zero rows affected shows a message and sets -2. It has no
    ''' handler of its own, so exceptions go to InsertBuoniInFattura, which sets -1.
    ''' </summary>
    Private Sub InsertTaglio(ByVal codeScontrino As String, ByVal taglio As Double, ByVal qtaIniziale As Double, ByVal qtaEsclusi As Double, ByVal qtaDaFatturare As Double, ByVal pCmd As SqlClient.SqlCommand, ByRef errCode As Short)

        With pCmd
            ' Clearing first drops the previous row's parameters, or the names would repeat on the
            ' same command.
            .Parameters.Clear()
            AddParameter(pCmd, "@key", ParameterDirection.Input, ElriTor.AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            AddParameter(pCmd, "@keyaz", ParameterDirection.Input, ElriTor.AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            AddParameter(pCmd, "@codefattura", ParameterDirection.Input, _codFattura, SqlDbType.NChar, 16)
            AddParameter(pCmd, "@codescontrino", ParameterDirection.Input, codeScontrino, SqlDbType.NChar, 16)
            AddParameter(pCmd, "@codeemittente", ParameterDirection.Input, _emettitore.codice, SqlDbType.NChar, 16)
            AddParameter(pCmd, "@taglio", ParameterDirection.Input, taglio, SqlDbType.Float, 0)
            AddParameter(pCmd, "@qtaIniziale", ParameterDirection.Input, qtaIniziale, SqlDbType.Float, 0)
            AddParameter(pCmd, "@qtaEsclusi", ParameterDirection.Input, qtaEsclusi, SqlDbType.Float, 0)
            AddParameter(pCmd, "@qtaDaFatturare", ParameterDirection.Input, qtaDaFatturare, SqlDbType.Float, 0)
            AddParameter(pCmd, "@codeoperatore", ParameterDirection.Input, ElriTor.Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
            AddParameter(pCmd, "@codeazienda", ParameterDirection.Input, ElriTor.AppParameters.Azienda, SqlDbType.NChar, 3)
            If .ExecuteNonQuery = 0 Then
                VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni.ERRORUPDATEONTABLE & " DDT_EMESSI", True)
                errCode = -2
                Exit Sub
            End If
        End With

    End Sub

    ''' <summary>
    ''' Inserts the invoice header in the caller's transaction, raises the invoice counter, and
    ''' stores the generated key in _codFattura; zero rows gives a message and -2, an exception
    ''' gives -1 without a message.
    ''' </summary>
    Private Sub InsertFattura(ByVal pCmd As SqlClient.SqlCommand, ByVal trans As SqlTransaction, ByRef errCode As Short)
        Try
            With pCmd
                ' Drops the parameters FindTotalsForReports left on this same command before
                ' building the insert.
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_INSERT_FATTURE_EMESSE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(pCmd, "@key", ParameterDirection.Input, ElriTor.AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(pCmd, "@keyaz", ParameterDirection.Input, ElriTor.AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                ' GetProgIdForCode runs while the parameters are built, before the insert, on
                ' _conn in the same transaction; it also sets _iCount for
                ' IncrementaContatoreFatture.
                AddParameter(pCmd, "@progid", ParameterDirection.Input, GetProgIdForCode(_conn, trans), SqlDbType.Int, 0)
                AddParameter(pCmd, "@codAzienda", ParameterDirection.Input, ElriTor.AppParameters.Azienda, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codVettore", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                AddParameter(pCmd, "@iban", ParameterDirection.Input, _emettitore.iban, SqlDbType.VarChar, 50)
                ' The number comes from GetAnaDocumentoNew as text and is parsed back to Integer.
                AddParameter(pCmd, "@numero", ParameterDirection.Input, Integer.Parse(_newFatt.Numero), SqlDbType.Int, 0)
                AddParameter(pCmd, "@data", ParameterDirection.Input, _newFatt.Data, SqlDbType.DateTime, 0)
                AddParameter(pCmd, "@codOperatore", ParameterDirection.Input, ElriTor.Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                Dim iCodeAnaDoc As SqlParameter = AddParameter(pCmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                If .ExecuteNonQuery > 0 Then
                    ' The counter is raised only when the header was written; the key is read from
                    ' iCodeAnaDoc afterwards, which works because the local still holds the
                    ' parameter that IncrementaContatoreFatture's Clear removes from the command.
                    IncrementaContatoreFatture(pCmd)
                    _codFattura = CStr(iCodeAnaDoc.Value)
                Else
                    VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni.ERRORINSERTONTABLE, True)
                    errCode = -2
                End If
            End With
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Reads the next progressive id through an output parameter on the given connection and
    ''' transaction, keeps it in _iCount and returns it as text; errors are traced and rethrown to
    ''' the caller.
    ''' </summary>
    Private Function GetProgIdForCode(ByVal pConn As SqlConnection, ByVal trans As SqlTransaction) As String
        Dim sCmd As SqlCommand = pConn.CreateCommand
        Dim prmTemp As New SqlParameter
        Try
            With sCmd
                .Transaction = trans
                .CommandText = "SP_SELECT_PROGID_FATTURE_EMESSE"
                .CommandType = CommandType.StoredProcedure
                prmTemp = AddParameter(sCmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            Throw ex
        End Try
        _iCount = CType(prmTemp.Value, Integer)
        Return (prmTemp.Value.ToString)

    End Function

    ''' <summary>
    ''' Reuses the invoice command, keeping its transaction and stored-procedure type, so the
    ''' counter change is committed or rolled back with the invoice; it sends _iCount as set by
    ''' GetProgIdForCode moments before.
    ''' </summary>
    Private Sub IncrementaContatoreFatture(ByVal pCmd As SqlClient.SqlCommand)
        Try
            With pCmd
                .Parameters.Clear()
                .CommandText = "SP_INSERT_CONTATOREFATTURE_EMESSE"
                AddParameter(pCmd, "@count", ParameterDirection.Input, _iCount, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Gets the next invoice number for the company on its own connection and dates the invoice
    ''' with the current time; on failure the error is traced, errCode becomes -1 and a document
    ''' with no number is returned.
    ''' </summary>
    Private Function GetAnaDocumentoNew(ByRef errCode As Short) As AnaDocumento
        Dim myRet As New AnaDocumento
        Dim sconn As SqlConnection = Nothing
        Dim scmd As SqlCommand = Nothing
        Try
            If IsNothing(sconn) Then
                sconn = New SqlConnection
            End If
            sconn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
            sconn.Open()
            scmd = sconn.CreateCommand
            Dim prmTemp As SqlParameter = Nothing
            With scmd
                .CommandText = "SP_SELECT_NEXT_ID_FOR_FATTURE_EMESSE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(scmd, "@codAzienda", ParameterDirection.Input, ElriTor.AppParameters.Azienda, SqlDbType.NChar, 16)
                prmTemp = AddParameter(scmd, "@nextId", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With
            myRet.Numero = CType(prmTemp.Value, String)
            myRet.Data = Date.Now

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            errCode = -1

        Finally
            CheckConnection(sconn)

        End Try
        Return myRet
    End Function

    ''' <summary>
    ''' Keeps the end date from going before the start date; raising MinDate above the end picker's
    ''' value moves that value up to the new minimum.
    ''' </summary>
    Private Sub _dtpDalladata_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _dtpDalladata.ValueChanged
        Try

            _dtpAlladata.MinDate = _dtpDalladata.Value

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Function GetTotIvaVenti(ByRef errCode As Short) As String
        Dim myRet As Decimal = 0
        Try
            myRet = Decimal.Parse(_structTotali.IvaVenti) + _speseBancarie * 0.2
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
        Return myRet.ToString
    End Function

    Private Function GetTotImpVenti(ByRef errCode As Short) As String
        Dim myRet As Decimal = 0
        Try
            myRet = Decimal.Parse(_structTotali.ImpVenti) + _speseBancarie
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
        Return myRet.ToString
    End Function

    ''' <summary>
    ''' Amount due is the document total minus the advance rebate; the same errCode is passed down
    ''' the chain, so any inner failure is reported here.
    ''' </summary>
    Private Function GetTotDaPagare(ByRef errCode As Short) As String
        Dim myRet As Decimal = 0
        Try
            myRet = Decimal.Parse(GetTotaleDocumento(errCode)) - _abbuonoAnticipo
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
        Return myRet.ToString

    End Function

    ''' <summary>
    ''' Document total is the net with bank charges plus the summed VAT; with net 100 and VAT 10 it
    ''' returns 110.
    ''' </summary>
    Private Function GetTotaleDocumento(ByRef errCode As Short) As String
        Dim myRet As Decimal = 0
        Try
            myRet = Decimal.Parse(GetNettoConSpeseBancarie(errCode)) + Decimal.Parse(GetTotaleIva(errCode))
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
            errCode = -1
        End Try
        Return myRet.ToString
    End Function

    ''' <summary>
    ''' Sums the VAT of the exempt, 4, 10 and 20 bands as returned by FindTotalsForReports; a value
    ''' that cannot be parsed shows the error and leaves the sum at 0.
    ''' </summary>
    Private Function GetTotaleIva(ByRef errCode As Short) As String
        Dim myRet As Decimal = 0
        Try
            myRet = Decimal.Parse(_structTotali.IvaDieci) + _
                    Decimal.Parse(_structTotali.IvaEsente) + _
                    Decimal.Parse(_structTotali.IvaQuattro) + _
                    Decimal.Parse(_structTotali.IvaVenti)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
            errCode = -1
        End Try
        Return myRet.ToString
    End Function

    ''' <summary>
    ''' Sums the taxable amounts of the four bands and adds the bank charges.
    ''' </summary>
    Private Function GetTotaleImponibile(ByRef errCode As Short) As String
        Dim myRet As Decimal = 0
        Try
            myRet = Decimal.Parse(_structTotali.ImpDieci) + _
                    Decimal.Parse(_structTotali.ImpEsente) + _
                    Decimal.Parse(_structTotali.ImpQuattro) + _
                    Decimal.Parse(_structTotali.ImpVenti) + _
                    _speseBancarie
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
        Return myRet.ToString
    End Function

    ''' <summary>
    ''' Adds the bank charges to the taxable total from GetTotaleImponibile.
    ''' </summary>
    Private Function GetNettoConSpeseBancarie(ByRef errCode As Short) As String
        Dim myRet As Decimal = 0
        Try
            myRet = Decimal.Parse(GetTotaleImponibile(errCode)) + _speseBancarie
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
        Return myRet.ToString
    End Function

    Private Function GetNettoMerce(ByRef errCode As Short) As String
        Dim myRet As Decimal = 0
        Try
            myRet = Decimal.Parse(_totaleMerce) + _totaleVariazioneSuFattura
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
        Return myRet.ToString
    End Function


#End Region

#Region " Report "

    ''' <summary>
    ''' Fills the report data with the company header, the issuer's details and the invoice number,
    ''' date and totals, and shows the invoice report modally; errors are shown and swallowed, so
    ''' registration goes on to its confirmation question.
    ''' </summary>
    Private Sub StampaReportFatturaDifferitaDettagliata()
        Try
            Dim errCode As Short = 0
            ' Each call disposes the previous viewer before creating a new one, so only one is
            ' kept in the field.
            If Not IsNothing(_frmViewer) Then _frmViewer.Dispose()
            _frmViewer = New ReportViewer(Report.Fattura_Buoni_Pasto, ElriTor.Values.Applicativo.Retail)
            Dim pDati As New DatiReportBuoniPasto
            pDati.SocietaEmittenteR1 = AppParameters.Proprietario
            pDati.SocietaEmittenteR2 = AppParameters.ProprietarioIndirizzo
            pDati.SocietaEmittenteR3 = AppParameters.ProprietarioCAP & " " & AppParameters.ProprietarioCitta & "(" & AppParameters.ProprietarioProvincia & ")"
            pDati.SocietaEmittenteR4 = ""
            pDati.CodiceAffiliato = _emettitore.nome

            pDati.NumeroFattura = _newFatt.Numero
            pDati.DataFattura = CType(_newFatt.Data, String)
            pDati.CodiceFiscaleSE = AppParameters.ProprietarioCFIS
            pDati.PartitaIVASE = AppParameters.ProprietarioPIVA
            pDati.DestinatarioR1 = _emettitore.denominazione
            pDati.DestinatarioR2 = _emettitore.via & " - " & _emettitore.frazione & " " & _emettitore.nomecomune
            pDati.DestinatarioR3 = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0510") & _emettitore.codfisc
            pDati.DestinatarioR4 = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0511") & _emettitore.piva
            pDati.PercentualeSconto = _emettitore.AliqSconto
            pDati.ImportoScontato = CType(_totaleVariazioneSuFattura, String)
            pDati.Scorporo = CType(_totScorporato, String)

            ' Only the 10 percent band feeds the report's taxable, VAT and total fields; with
            ' ImpDieci 100 and IvaDieci 10 the total printed is 110.
            pDati.Imponibile = _structTotali.ImpDieci
            pDati.Iva10 = _structTotali.IvaDieci
            pDati.Totale = (Decimal.Parse(_structTotali.ImpDieci) + Decimal.Parse(_structTotali.IvaDieci)).ToString

            ' The issuer code and the two dates are passed too, alongside the totals computed from
            ' that search.
            pDati.codiceEmittente = _emettitore.codice
            pDati.dataInizioRicerca = Me._dtpDalladata.Value
            pDati.dataFineRicerca = Me._dtpAlladata.Value

            _frmViewer.DatiReportBuoniPasto = pDati
            _frmViewer.ShowDialog(CType(Me, Form))

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)

        End Try
    End Sub

#End Region

#Region " Properties "
    ''' <summary>
    ''' Receives the issuer chosen in the search dialog; acts only when the new code is not empty
    ''' and differs from the current one, then fills the header boxes, changes the cancel caption
    ''' and unbinds the grid so rows of the previous issuer cannot be billed.
    ''' </summary>
    Public WriteOnly Property Emettitore() As EmittenteBuoniPasto
        Set(ByVal value As EmittenteBuoniPasto)
            Try
                If Not value.codice = Nothing Then
                    If Not value.codice.Equals(_emettitore.codice) Then 'Se è cambiato l'emettitore
                        _emettitore = value
                        ElriTor.OLD_FUNCTION.WriteTextValue(_txtCodEmittente, value.codice)
                        ElriTor.OLD_FUNCTION.WriteTextValue(_txtDenominazione, value.denominazione)
                        ElriTor.OLD_FUNCTION.WriteTextValue(_txtIva, value.piva)
                        ElriTor.OLD_FUNCTION.WriteTextValue(_txtCodFiscale, value.codfisc)
                        ElriTor.OLD_FUNCTION.WriteTextValue(_txtVia, value.via)
                        ElriTor.OLD_FUNCTION.WriteTextValue(_txtComune, value.nomecomune)
                        ' A value of exactly "0" is not written and the box is left empty. An
                        ' empty box is later sent as 0 by FindTotalsForReports.
                        If Not value.Sconto.Equals("0") Then ElriTor.OLD_FUNCTION.WriteTextValue(_txtSconto, value.Sconto) Else _txtSconto.Text = ""
                        If Not value.Maggiorazione.Equals("0") Then ElriTor.OLD_FUNCTION.WriteTextValue(_txtMaggiorazione, value.Maggiorazione) Else _txtMaggiorazione.Text = ""
                        If Not value.AliqSconto.Equals("0") Then ElriTor.OLD_FUNCTION.WriteTextValue(_txtAliqSconto, value.AliqSconto) Else _txtAliqSconto.Text = ""
                        If Not value.AliqMaggiorazione.Equals("0") Then ElriTor.OLD_FUNCTION.WriteTextValue(_txtAliqMaggiorazione, value.AliqMaggiorazione) Else _txtAliqMaggiorazione.Text = ""
                        _bnAnnulla.Text = ElriTor.Libreria_Impostazioni._DG(MSGPREFX + "0512")
                        ' Unbinding raises DataSourceChanged, which under Mono puts an empty table
                        ' in place of the old one.
                        _gridBuoni.DataSource = Nothing
                    End If
                End If

            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
            End Try

        End Set
    End Property

#End Region
End Class
