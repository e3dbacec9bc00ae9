' Searches the issued DDTs (when _rbFatture is checked) or the partial attestations for the stored
' customer and the picked date range, binds the rows to _gridDdt and fills the amount-to-pay box
' from totals that a second stored procedure returns. _bnQuery_Click drives the search. It lists
' the rows, then calls FindTotalsForReports inside a read-uncommitted transaction; that call
' stores formatted amounts in _structTotali, which the GetTot… chain of functions then sums.
' Pressing a grid row records its code, number, date and excluded flag in form fields, opens the
' matching PDF from PATH_DDT_EMESSI in invoice mode and sets the caption that _bnEscludiDdt_Click
' later reads. No query runs until the Cliente property has stored a customer with a code.
Imports System.Data.SqlClient
Imports ElriTor


Partial Public Class A131_FatturazioneDifferita
    Inherits System.Windows.Forms.Form

    'creo le variabili che mi serviranno per la cartella condivisa dei DDT EMESSI


    Private Function CheckSomeTextIsNotEmpty() As Boolean
        ' Returns True as soon as it finds a TextBox or ComboBox with text, either directly inside
        ' a top-level GroupBox or directly on the form; controls nested deeper are never looked
        ' at. Types are matched by exact full name, so a subclass of TextBox does not count. For a
        ' top-level control that is not a GroupBox, the form's own controls are scanned instead.
        Try
            Dim ctrP As Control
            Dim ctrF As Control
            For Each ctrP In Me.Controls
                If ctrP.GetType().ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each ctrF In ctrP.Controls
                        If ctrF.GetType().ToString.Equals("System.Windows.Forms.TextBox") Or ctrF.GetType().ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If ctrF.Text <> "" Then
                                Return True
                            End If
                        End If
                    Next
                Else
                    For Each ctrF In Me.Controls
                        If ctrF.GetType().ToString.Equals("System.Windows.Forms.TextBox") Or ctrF.GetType().ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If ctrF.Text <> "" Then
                                Return True
                            End If
                        End If
                    Next
                End If
            Next
            Return False
        Catch ex As Exception
            ' The error is shown and the function leaves Catch without a Return, so it yields the
            ' Boolean default, False.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Function

    Private Sub _dtpDalladata_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _dtpDalladata.ValueChanged
        Try
            ' Keeps the end picker from going below the start date. If the start date passes the
            ' end picker's MaxDate, the MinDate setter throws and the error is shown instead.
            Me._dtpAlladata.MinDate = Me._dtpDalladata.Value
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Public WriteOnly Property Cliente() As Values.Cliente
        Set(ByVal value As Values.Cliente)
            Try
                ' In Visual Basic a String compared with Nothing also matches the empty string, so
                ' a customer with an empty or missing code is ignored and the form keeps the
                ' previous one.
                If value.codice <> Nothing Then
                    ' Selecting the same customer again changes nothing, so the fields and grid
                    ' stay as they were. Only a different code replaces _Cliente, refills the
                    ' fields and drops the grid's rows.
                    If Not value.codice.Equals(_Cliente.codice) Then
                        _Cliente = value
                        Call OLD_FUNCTION.WriteTextValue(_txtCodCliente, value.codice)
                        Call OLD_FUNCTION.WriteTextValue(_txtDenominazione, value.denominazione)
                        Call OLD_FUNCTION.WriteTextValue(_txtIva, value.piva)
                        Call OLD_FUNCTION.WriteTextValue(_txtCodFiscale, value.codfisc)
                        Call OLD_FUNCTION.WriteTextValue(_txtVia, value.via)
                        Call OLD_FUNCTION.WriteTextValue(_txtComune, value.nomecomune)
                        Call OLD_FUNCTION.WriteTextValue(_txtFrazione, value.prov)
                        Call OLD_FUNCTION.WriteTextValue(_txtCap, value.cap)

                        'RESET DATAGRID
                        Me._bnAnnulla.Text = Libreria_Impostazioni._DG("00270503")
                        ' Clearing the source raises _gridDdt_DataSourceChanged, which under Mono
                        ' binds an empty table in its place. The old customer's rows must go
                        ' because file opening and the exclude button work from whatever row is
                        ' pressed.
                        Me._gridDdt.DataSource = Nothing
                    End If
                End If
            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            End Try
        End Set
    End Property

    Private Sub _bnRicProdotto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicProdotto.Click
        Try
            ' The form itself is passed as the dialog's first argument; the dialog's result is not
            ' read here, so this handler only opens it modally.
            Dim newRicGen As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "CLIENTI", Values.ValueCallerToReturned.Clienti, Values.ModalityQuery.FatturazioneDifferita, "", Values.Applicativo.backOffice)
            newRicGen.ShowDialog(Me)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnQuery.Click
        ' The wait cursor is put back to Default in both Catch and Finally.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim trans As SqlClient.SqlTransaction
        Dim result As Short
        Try
            result = 0
            ' _conn is a form field reused by searches and exclude clicks; its connection string
            ' is set again each time before opening.
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.backOffice)
            _conn.Open()
            ' Without a stored customer code, the connection is still opened and handed to
            ' CheckConnection, but no query runs and the grid keeps its contents.
            If _Cliente.codice <> Nothing Then
                If _rbFatture.Checked = True Then
                    cmd = _conn.CreateCommand
                    With cmd
                        .CommandText = "SP_SELECT_DDT_EMESSI_FOR_FATTURA_DIFFERITA"
                        .CommandType = CommandType.StoredProcedure

                        Call OLD_FUNCTION.AddParameter(cmd, "@codazienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)
                        Call OLD_FUNCTION.AddParameter(cmd, "@dataInizioRicerca", ParameterDirection.Input, Me._dtpDalladata.Value, SqlDbType.SmallDateTime, 0)
                        Call OLD_FUNCTION.AddParameter(cmd, "@dataFineRicerca", ParameterDirection.Input, Me._dtpAlladata.Value, SqlDbType.SmallDateTime, 0)
                        Call OLD_FUNCTION.AddParameter(cmd, "@esclusi", ParameterDirection.Input, Me._chkEsclusi.Checked, SqlDbType.Bit, 1)
                        Call OLD_FUNCTION.AddParameter(cmd, "@codcliente", ParameterDirection.Input, Me._Cliente.codice, SqlDbType.NChar, 16)
                    End With
                    ' _conn is already open, so Fill leaves it open for the totals step. A fresh
                    ' DataSet each time means the grid only shows the latest search.
                    Me._da = New SqlDataAdapter(cmd)
                    Me._ds = New DataSet
                    Me._da.Fill(Me._ds, "DDT_EMESSI")
                    Me._gridDdt.DataSource = Me._ds.Tables("DDT_EMESSI")

                    'Select riepilogo totali per report
                    'con iva 22 e 21 non esistenti
                    trans = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)
                    ' A new command is taken because the listing command stays with _da.
                    ' FindTotalsForReports enlists it in the transaction, since SqlClient refuses
                    ' commands without it while a local transaction is pending.
                    cmd = _conn.CreateCommand
                    Call FindTotalsForReports(cmd, trans, result)
                    ' The total is written before result is checked, so after a failure the box
                    ' shows whatever the chain produced, at worst 0.
                    Me._txtTotaleFattura.Text = GetTotDaPagare(result)
                    ' result stays 0 unless FindTotalsForReports or a GetTot function set it to
                    ' -1. Any nonzero value rolls back and shows the fixed error message.
                    Select Case result
                        Case 0
                            trans.Commit()
                        Case Else
                            trans.Rollback()
                            VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_CONTISCONTRINO_ON_DOCUMENTISTICAFORM, True)
                    End Select

                Else
                    cmd = _conn.CreateCommand
                    With cmd
                        .CommandText = "SP_SELECT_ATTESTATIPARZIALI_FOR_EMISSIONEATTESTATI"
                        .CommandType = CommandType.StoredProcedure

                        Call OLD_FUNCTION.AddParameter(cmd, "@codazienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)
                        Call OLD_FUNCTION.AddParameter(cmd, "@dataInizioRicerca", ParameterDirection.Input, Me._dtpDalladata.Value, SqlDbType.SmallDateTime, 0)
                        Call OLD_FUNCTION.AddParameter(cmd, "@dataFineRicerca", ParameterDirection.Input, Me._dtpAlladata.Value, SqlDbType.SmallDateTime, 0)
                        Call OLD_FUNCTION.AddParameter(cmd, "@esclusi", ParameterDirection.Input, Me._chkEsclusi.Checked, SqlDbType.Bit, 1)
                        Call OLD_FUNCTION.AddParameter(cmd, "@codcliente", ParameterDirection.Input, Me._Cliente.codice, SqlDbType.NChar, 16)
                    End With
                    Me._da = New SqlDataAdapter(cmd)
                    Me._ds = New DataSet
                    Me._da.Fill(Me._ds, "ATTESTATIPARZIALI")
                    ' Mono's DataGrid gives the style in use the columns of a table with no style of its name, as this one: the DDT_EMESSI style is kept out of the grid while this table is bound
                    Dim stileDdt As DataGridTableStyle = Me._gridDdt.TableStyles("DDT_EMESSI")
                    ' The style is taken out only under Mono and is put back right after binding,
                    ' so a later DDT_EMESSI search still finds its style in TableStyles.
                    If Type.GetType("Mono.Runtime") IsNot Nothing Then Me._gridDdt.TableStyles.Remove(stileDdt)
                    Me._gridDdt.DataSource = Me._ds.Tables("ATTESTATIPARZIALI")
                    If Type.GetType("Mono.Runtime") IsNot Nothing Then Me._gridDdt.TableStyles.Add(stileDdt)

                    'Select riepilogo totali per report
                    trans = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)
                    cmd = _conn.CreateCommand
                    Call FindTotalsForReports(cmd, trans, result)
                    Me._txtTotaleFattura.Text = GetTotDaPagare(result)
                    Select Case result
                        Case 0
                            trans.Commit()
                        Case Else
                            trans.Rollback()
                            VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_CONTISCONTRINO_ON_DOCUMENTISTICAFORM, True)
                    End Select
                End If
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Finally
            ' Runs on success, on error and on the no-customer path alike, so the connection
            ' opened above is handed on in every case.
            Call OLD_FUNCTION.CheckConnection(_conn)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

    Private Function FindTotalsForReports(ByVal cmd As SqlCommand, ByRef trans As SqlClient.SqlTransaction, ByRef errCode As Short) As Integer
        Dim prmIva2122 As SqlClient.SqlParameter = Nothing
        Dim ris As Integer = 0
        Dim prmImponibileDieci As SqlParameter
        Dim prmImponibileVenti As SqlParameter
        Dim prmimponibileQuattro As SqlParameter

        Dim prmIvaDieci As SqlParameter
        Dim prmIvaVenti As SqlParameter
        Dim prmIvaQuattro As SqlParameter

        Dim prmImponibileEsente As SqlParameter
        Dim prmIvaEsente As SqlParameter

        Dim prmTotaleMerce As SqlParameter

        Dim prmVSF As SqlParameter

        Dim decimali As Integer
        Dim formato As String

        Try
            With cmd
                If _rbFatture.Checked Then
                    .CommandText = "SP_CALCOLO_TOTALI_FOR_FATTURA_DIFFERITA"
                ElseIf _rbAttestati.Checked Then
                    .CommandText = "SP_CALCOLO_TOTALI_FOR_EMISSIONEATTESTATO"
                End If
                .CommandType = CommandType.StoredProcedure
                ' SqlClient requires the transaction on each command while one is open on the
                ' connection. CommandTimeout 0 lets the totals call run with no time limit.
                .Transaction = trans
                .CommandTimeout = 0

                Call OLD_FUNCTION.AddParameter(cmd, "@codazienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)
                Call OLD_FUNCTION.AddParameter(cmd, "@dataInizioRicerca", ParameterDirection.Input, Me._dtpDalladata.Value, SqlDbType.SmallDateTime, 0)
                Call OLD_FUNCTION.AddParameter(cmd, "@dataFineRicerca", ParameterDirection.Input, Me._dtpAlladata.Value, SqlDbType.SmallDateTime, 0)
                Call OLD_FUNCTION.AddParameter(cmd, "@modalityEsente", ParameterDirection.Input, Libreria_Impostazioni._VG_vendita_variazioneArticoliEsenti, SqlDbType.Bit, 1)
                Call OLD_FUNCTION.AddParameter(cmd, "@codcliente", ParameterDirection.Input, Me._Cliente.codice, SqlDbType.NChar, 16)

                ' One precision setting decides both the decimals sent to the procedure and the
                ' display format below: 4 when price precision is on, otherwise 2.
                decimali = CInt(IIf(Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo, 4, 2))
                Call OLD_FUNCTION.AddParameter(cmd, "@decimali", ParameterDirection.Input, decimali, SqlDbType.TinyInt, 0)
                ' Every amount comes back as an output decimal built by
                ' GestioneDB.GetParDecimal_OUT with the same arguments. Each must be added to the
                ' command before ExecuteNonQuery to be filled.
                prmImponibileEsente = GestioneDB.GetParDecimal_OUT("@imponibileEsente", 0, 18, 9, 0)
                .Parameters.Add(prmImponibileEsente)
                prmIvaEsente = GestioneDB.GetParDecimal_OUT("@ivaEsente", 0, 18, 9, 0)
                .Parameters.Add(prmIvaEsente)

                prmImponibileDieci = GestioneDB.GetParDecimal_OUT("@imponibileDieci", 0, 18, 9, 0)
                .Parameters.Add(prmImponibileDieci)
                prmIvaDieci = GestioneDB.GetParDecimal_OUT("@ivaDieci", 0, 18, 9, 0)
                .Parameters.Add(prmIvaDieci)
                prmImponibileVenti = GestioneDB.GetParDecimal_OUT("@imponibileVenti", 0, 18, 9, 0)
                .Parameters.Add(prmImponibileVenti)
                prmIvaVenti = GestioneDB.GetParDecimal_OUT("@ivaVenti", 0, 18, 9, 0)
                .Parameters.Add(prmIvaVenti)

                prmimponibileQuattro = GestioneDB.GetParDecimal_OUT("@imponibileQuattro", 0, 18, 9, 0)
                .Parameters.Add(prmimponibileQuattro)
                prmIvaQuattro = GestioneDB.GetParDecimal_OUT("@ivaQuattro", 0, 18, 9, 0)
                .Parameters.Add(prmIvaQuattro)

                prmTotaleMerce = GestioneDB.GetParDecimal_OUT("@totaleMerce", 0, 18, 9, 0)
                .Parameters.Add(prmTotaleMerce)
                prmVSF = GestioneDB.GetParDecimal_OUT("@varSuTotale", 0, 18, 9, 0)
                .Parameters.Add(prmVSF)

                ' In attestation mode this empty parameter is never added to the command, so ris
                ' stays 0.
                prmIva2122 = New SqlClient.SqlParameter
                If _rbFatture.Checked Then
                    prmIva2122 = OLD_FUNCTION.AddParameter(cmd, "@IVA2122", ParameterDirection.Output, 0, SqlDbType.TinyInt, 0)
                End If

                .ExecuteNonQuery()

                ' Format rounds each output to the chosen decimals: 12.345678 becomes 12.35 with
                ' two or 12.3457 with four. Format and the later Decimal.Parse both use the
                ' current culture, so the strings parse back.
                formato = CStr(IIf(Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo, "0.0000", "0.00"))
                _structTotali.ImpDieci = Format(prmImponibileDieci.Value, formato)
                _structTotali.ImpEsente = Format(prmImponibileEsente.Value, formato)
                _structTotali.ImpQuattro = Format(prmimponibileQuattro.Value, formato)
                _structTotali.ImpVenti = Format(prmImponibileVenti.Value, formato)

                _structTotali.IvaDieci = Format(prmIvaDieci.Value, formato)
                _structTotali.IvaEsente = Format(prmIvaEsente.Value, formato)
                _structTotali.IvaQuattro = Format(prmIvaQuattro.Value, formato)
                _structTotali.IvaVenti = Format(prmIvaVenti.Value, formato)

                _totaleMerce = Format(prmTotaleMerce.Value, formato)
                ' This amount is kept unrounded. A DBNull output becomes an empty string here,
                ' which Decimal.Parse rejects, so errCode becomes -1.
                _totaleVariazioneSuFattura = Decimal.Parse(prmVSF.Value.ToString)

                If _rbFatture.Checked Then
                    ris = CInt(prmIva2122.Value)
                End If

            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            errCode = -1
        End Try
        Return ris
    End Function

    ''' <summary>
    ''' The amount to pay is the document total minus _abbuonoAnticipo. Example: ImpDieci 100.00,
    ''' ImpVenti 50.00, IvaDieci and IvaVenti 10.00 each, _speseBancarie 2 and _abbuonoAnticipo 20
    ''' give a taxable sum of 150, a net of 152, a document total of 172 and 152 to pay. Each link
    ''' in the chain logs its own exception without a message, sets errCode to -1 and returns "0",
    ''' so the caller still gets a number.
    ''' </summary>
    Private Function GetTotDaPagare(ByRef errCode As Short) As String
        Dim ris As Decimal = 0
        Try
            ris = Decimal.Subtract(Decimal.Parse(GetTotaleDocumento(errCode)), Me._abbuonoAnticipo)
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
        Return ris.ToString
    End Function

    Private Function GetTotaleDocumento(ByRef errCode As Short) As String
        Dim ris As Decimal = 0
        Try
            ' Net plus tax. Both helpers share errCode, so either failing marks the whole result,
            ' while a failed helper adds 0 to the sum.
            ris = Decimal.Parse(GetNettoConSpeseBancarie(errCode)) + Decimal.Parse(GetTotaleIva(errCode))
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
        Return ris.ToString
    End Function


    Private Function GetNettoConSpeseBancarie(ByRef errCode As Short) As String
        Dim ris As Decimal = 0
        Try
            ' Adds _speseBancarie to the taxable sum. The charges count toward the document total,
            ' but the tax figures added later do not include them.
            ris = Decimal.Parse(GetTotaleImponibile(errCode)) + _speseBancarie
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
        Return ris.ToString
    End Function


    Private Function GetTotaleImponibile(ByRef errCode As Short) As String
        Dim ris As Decimal = 0
        Try
            ' Sums the four taxable strings stored by FindTotalsForReports, so it depends on that
            ' call having run. Any string that fails to parse makes the whole sum 0.
            ris = Decimal.Parse(_structTotali.ImpDieci) + Decimal.Parse(_structTotali.ImpEsente) + Decimal.Parse(_structTotali.ImpQuattro) + Decimal.Parse(_structTotali.ImpVenti)
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
        Return ris.ToString
    End Function


    Private Function GetTotaleIva(ByRef errCode As Short) As String
        Dim ris As Decimal = 0
        Try
            ' Follows the same pattern for the four tax amounts, including IvaEsente.
            ris = Decimal.Parse(_structTotali.IvaDieci) + Decimal.Parse(_structTotali.IvaEsente) + Decimal.Parse(_structTotali.IvaQuattro) + Decimal.Parse(_structTotali.IvaVenti)
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
        Return ris.ToString
    End Function

    ' Under Mono the grid is never left unbound (it shows an empty list instead, named as its style: Mono's DataGrid bound to a table with no style of its name clears the columns of the style in use) and its table offers no new row (Mono's DataGrid, unbound or offering a new row in an empty table, throws when it gets or loses the focus); bound again once its table offers none, as Mono's DataGrid otherwise leaves its editor on the first cell, which takes the first click
    Private Sub _gridDdt_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _gridDdt.DataSourceChanged
        ' An unbound grid gets a new empty table named like the DDT_EMESSI style. SetDataBinding
        ' leaves that table as DataSource, so the next check sees it as well.
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso _gridDdt.DataSource Is Nothing Then _gridDdt.SetDataBinding(New DataTable("DDT_EMESSI"), "")
        ' The colon puts both statements inside the If, so the rebind happens only when AllowNew
        ' had to be switched off; a table already switched skips it.
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso CType(_gridDdt.DataSource, DataTable).DefaultView.AllowNew Then CType(_gridDdt.DataSource, DataTable).DefaultView.AllowNew = False : _gridDdt.SetDataBinding(_gridDdt.DataSource, "")
    End Sub

    Private Sub _gridDdt_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridDdt.MouseDown
        Try
            Dim hti As System.Windows.Forms.DataGrid.HitTestInfo
            Dim dtAppo As DataTable
            ' HitTest gives -1 for the column when the press lands outside the cells, such as on
            ' headers or empty space, and nothing is picked then.
            hti = Me._gridDdt.HitTest(e.X, e.Y)
            Dim r As Integer = hti.Row
            If (hti.Column = -1) Then Exit Sub

            dtAppo = New DataTable

            ' Only a source whose type is exactly DataTable is read. r must also index an existing
            ' row of that table, so a press below the last row leaves the stored fields unchanged.
            If Me._gridDdt.DataSource.GetType().ToString.Equals("System.Data.DataTable") Then
                dtAppo = CType(Me._gridDdt.DataSource, DataTable)
                If r > -1 And r < dtAppo.Rows.Count Then
                    ' OpenFile and the exclude button work from these four fields, so they are
                    ' updated before either is used. Boolean.Parse needs the text True or False; a
                    ' null ESCLUSO throws and is reported by the Catch.
                    Me._codDdt = dtAppo.Rows(r).Item("CODICE").ToString()
                    Me._numeroDoc = dtAppo.Rows(r).Item("NUMERO").ToString()
                    Me._dataDoc = dtAppo.Rows(r).Item("DATA").ToString()
                    Me._escluso = Boolean.Parse(dtAppo.Rows(r).Item("ESCLUSO").ToString())
                    'a questo punto prendo il nome del file da aprire e lo faccio aprire 
                    If Me._rbFatture.Checked Then
                        ' Only invoice mode opens a document file. OpenFile reports a missing
                        ' folder or file with its own message and leaves the code at 0, so only an
                        ' exception there brings the general error and skips the button update.
                        Dim errAperturaFile As Short = 0
                        Call OpenFile(Me.GetIntestazioneDocumentoForResearch(), errAperturaFile)
                        If (errAperturaFile <> 0) Then
                            VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
                            Exit Sub
                        End If
                    End If
                    ' The button caption follows the pressed row's excluded flag; both captions
                    ' leave the button enabled.
                    Me.ChangeStateBnDdt(Me._escluso)
                Else
                    Exit Sub
                End If
            End If
            dtAppo.Dispose()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Looks in PATH_DDT_EMESSI for a file whose bare name, trimmed, equals the expected name
    ''' exactly, letter case included, and opens the first match with its associated program. A
    ''' missing folder, an empty folder or no match each show their own message; only an exception
    ''' sets errCode to -1.
    ''' </summary>
    Private Sub OpenFile(ByVal value As Values.DocumentoForRicerca, ByRef errCode As Short)
        Try
            If System.IO.Directory.Exists(PATH_DDT_EMESSI) Then
                Dim arrayNomiFile() As String = System.IO.Directory.GetFiles(PATH_DDT_EMESSI)
                If arrayNomiFile.Length > 0 Then
                    Dim i As Integer = 0
                    Dim trovato As Boolean = False
                    Dim path As String
                    Dim NomeFileOttenuto As String
                    Dim NomeFileDaCercare As String = CStr(GetNameDocToFound(value))
                    ' trovato ends the loop after the first match and is checked afterwards to
                    ' tell a miss from a hit.
                    While ((i < arrayNomiFile.Length) And (Not trovato))
                        path = arrayNomiFile(i).ToString().Trim()
                        NomeFileOttenuto = Me.OttieniNomeFile(path)
                        If NomeFileOttenuto.ToString.Trim.Equals(NomeFileDaCercare.Trim()) Then
                            'apre il file con il programma associato alla sua estensione
                            GestioneFiles.ApriConProgrammaAssociato(arrayNomiFile(i).ToString)
                            trovato = True
                        End If
                        i = i + 1
                    End While
                    If (Not trovato) Then
                        VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_FILE_NOT_FOUND_ON_DOCUMENTISTICAFORM, True)
                        Exit Sub
                    End If
                Else
                    VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_PATH_EMPTY_ON_DOCUMENTISTICAFORM, True)
                End If
            Else
                VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_PATH_NOT_FOUND_DOCUMENTISTICAFORM, True)
            End If
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
    End Sub

    Private Function OttieniNomeFile(ByVal percorso As String) As String
        Dim i As Integer = Len(percorso)
        Dim nome As String = ""
        ' The scan goes backwards up to the last backslash or the system's own separator (the one
        ' Directory.GetFiles joins the folder and the name with). For example,
        ' X:\DDT\1_03012010.pdf gives 1_03012010.pdf. A path with no separator comes back whole,
        ' and an empty path gives "".
        While (i > 0 And Not (Mid(percorso, i, 1) = "\" Or Mid(percorso, i, 1) = IO.Path.DirectorySeparatorChar))
            ' Mid is 1-based, so i runs from the last character down to 1 and puts each character
            ' in front of the name built so far.
            nome = Mid(percorso, i, 1) & nome
            i = i - 1
        End While
        Return nome
    End Function

    ''' <summary>
    ''' No trimming is done here; OpenFile trims both names before comparing them.
    ''' </summary>
    Private Function GetNameDocToFound(ByRef value As Values.DocumentoForRicerca)
        'nomefile è definito così: numeroDoc_dataDocCorreta.pdf,
        'eg: numeroDoc(es 1), dataDocCorreta(es 03012010), estensione .pdf
        'quindi nomefile(es 1_03012010.pdf)

        Return value.Numero & "_" & value.Data & ".pdf"
    End Function

    '*************************************************************************************************

    Private Function GetIntestazioneDocumentoForResearch() As Values.DocumentoForRicerca
        Dim rval As New Values.DocumentoForRicerca
        rval.Numero = Me._numeroDoc

        Dim Giorno As String = ""
        Dim Mese As String = ""
        ' _dataDoc is the DATA cell's text from the last grid press, parsed with the current
        ' culture. Day and month are padded to two digits, so day 7 and month 11 give 0711,
        ' followed by the year.
        Dim dataDaConvertire As DateTime = DateTime.Parse(Me._dataDoc)
        If CStr(dataDaConvertire.Day).Length = 1 Then
            Giorno = "0"
        End If
        Giorno = Giorno & CStr(dataDaConvertire.Day)
        If CStr(dataDaConvertire.Month).Length = 1 Then
            Mese = "0"
        End If
        Mese = Mese & CStr(dataDaConvertire.Month)
        rval.Data = Giorno & Mese & CStr(dataDaConvertire.Year)

        Return rval
    End Function

    Private Sub ChangeStateBnDdt(ByVal fValue As Boolean)
        ' The caption is the only state this sets; _bnEscludiDdt_Click chooses between excluding
        ' and including by comparing the caption text.
        If fValue Then
            Me._bnEscludiDdt.Text = Libreria_Impostazioni._DG("00270508")
            Me._bnEscludiDdt.Enabled = True
        Else
            Me._bnEscludiDdt.Text = Libreria_Impostazioni._DG("00270509")
            Me._bnEscludiDdt.Enabled = True
        End If
    End Sub

    Private Sub _bnEscludiDdt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEscludiDdt.Click
        Dim cmd As SqlClient.SqlCommand = Nothing
        Try
            Dim result As Short = 0
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.backOffice)
            _conn.Open()

            cmd = _conn.CreateCommand

            ' The action is chosen by comparing the caption with two _DG strings. A caption
            ' matching neither makes no database change, but totals are still recalculated.
            If Me._bnEscludiDdt.Text.Equals(Libreria_Impostazioni._DG("00270510")) Then
                '*** ESCLUDO DDT
                Call EscludiDdt(cmd)
                ' The cell in column 3 of the current row is set directly, so the shown flag
                ' changes without a new search.
                Me._gridDdt.Item(Me._gridDdt.CurrentRowIndex, 3) = True
            ElseIf Me._bnEscludiDdt.Text.Equals(Libreria_Impostazioni._DG("00270511")) Then
                '*** INCLUDO DDT
                Call IncludiDdt(cmd)
                Me._gridDdt.Item(Me._gridDdt.CurrentRowIndex, 3) = False
            End If
            ' Mono's DataGridBoolColumn draws the row it last edited (row 0 before any edit) from its edit state, not from the value just set: its cell is edited then left, so the box is drawn from the value
            If Type.GetType("Mono.Runtime") IsNot Nothing Then Me._gridDdt.CurrentCell = New DataGridCell(Me._gridDdt.CurrentRowIndex, 3) : Me._gridDdt.CurrentCell = New DataGridCell(Me._gridDdt.CurrentRowIndex, 0)
            'CALCOLO I TOTALI
            MakeTotal(result)
            ' MakeTotal reports through result; 0 passes silently and any other value shows the
            ' general error.
            Select Case result
                Case 0
                Case Else
                    VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_GENERAL, True)
            End Select
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            ' Runs whether or not the change and the totals succeeded.
            Call OLD_FUNCTION.CheckConnection(_conn)

        End Try
    End Sub

End Class
