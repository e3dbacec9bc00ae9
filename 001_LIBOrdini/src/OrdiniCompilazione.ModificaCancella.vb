Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports ElriTor.DataGridPlus
Imports ElriTor


Partial Public Class OrdiniCompilazione
    Inherits System.Windows.Forms.UserControl

#Region "Dichiarazioni"

#End Region

#Region "Griglia Intestazioni"

#End Region

    ' Griglia richiamabile solo dalla Griglia "Griglia Gestione Articoli utilizzati nell'ordine"
    ' viene utilizzata poichè i prodotti richiamati in questo tab sono personalizzabili dall'utente con la duplicazione 
    ' del prodotto ed applicazioni al record modificato.
#Region "Griglia Ultimi Articoli Inseriti"

#End Region

#Region "Moduli Richiamabili"

#End Region


#Region "Dichiarazioni"

#End Region


#Region "Griglie"

#End Region


#Region "Metodi publici per manipolare le tabelle (operazioni IUD )"

    ''' <summary>
    ''' Effettua la modifica dell' ordine oppure delle righe dell'ordine
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Modifica() As Boolean

        ' Returns True only when the stored procedure of the selected tab reports at least one
        ' affected row. Any exception, including a parse failure on the text fields, is shown to
        ' the user and leaves the result False.
        Dim ok As Boolean = False

        Dim cmd As SqlClient.SqlCommand = Nothing

        Try

            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection

            ' ConnectionString can be set only while the connection is closed, so this reuse of
            ' _conn relies on the Finally of the previous call having closed it.
            _conn.ConnectionString = getStringConnection(Values.Applicativo.Ordini)
            _conn.Open()

            ' update sulla base della Tab corretntemente selezionata.
            Select Case _tabCompilazione.SelectedIndex


                '*******************************************************************************************************************************************
                ' UPDATE INTESTAZIONI
                '*******************************************************************************************************************************************
                Case 0

                    cmd = _conn.CreateCommand

                    cmd.CommandText = "SP_UPDATE_ORDINI"
                    cmd.CommandType = CommandType.StoredProcedure

                    ' cod Ordine
                    OLD_FUNCTION.AddParameter(cmd, "@codiceOrdine", ParameterDirection.Input, _ds.Tables("ORDINI").Rows(_rowOrdini)("CODORDINE"), SqlDbType.NChar, 16)

                    ' numero Ordine
                    OLD_FUNCTION.AddParameter(cmd, "@numeroOrdine", ParameterDirection.Input, Int32.Parse(_txtNOrd.Text), SqlDbType.Int, 0)


                    ' data Creazione
                    OLD_FUNCTION.AddParameter(cmd, "@dataCreazione", ParameterDirection.Input, _dtpDataCreazione.Value, SqlDbType.DateTime, 0)

                    ' denominazione fornitore
                    OLD_FUNCTION.AddParameter(cmd, "@denominazioneFornitore", ParameterDirection.Input, _txtDenFornitore.Text, SqlDbType.NVarChar, 0)

                    ' denominazione pagamento
                    OLD_FUNCTION.AddParameter(cmd, "@denominazionePagamento", ParameterDirection.Input, _cmbPagamenti.Text, SqlDbType.NVarChar, 0)

                    ' azienda interna proprietaria dell'ordine
                    OLD_FUNCTION.AddParameter(cmd, "@denAziendaOrdInt", ParameterDirection.Input, _cmbAzienda.Text, SqlDbType.NVarChar, 100)

                    ' Parametro di ritorno contente il codice ordine oppure il codice dell'orine
                    Dim parRes1 As SqlClient.SqlParameter = OLD_FUNCTION.AddParameter(cmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                    ' parametri standard
                    OLD_FUNCTION.AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                    OLD_FUNCTION.AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)

                    ' data ricezione
                    OLD_FUNCTION.AddParameter(cmd, "@dataricezione", ParameterDirection.Input, _dtpDataRicezione.Value, SqlDbType.DateTime, 0)

                    ' ExecuteNonQuery returns -1 when the procedure reports no row counts (for
                    ' example with SET NOCOUNT ON), and that counts as a failed save here.
                    If cmd.ExecuteNonQuery >= 1 Then

                        ' The output @code is read only after execution, when ADO.NET has filled
                        ' it in.
                        UpdateGridIntestazioni(parRes1.Value.ToString, "ORDINI", _ds, _rowOrdini, CType(Me.Parent.Controls(BOTTONE_CANCELLA), Button), CType(Me.Parent.Controls(BOTTONE_INSERISCI), Button))
                        Clear(_txtDenFornitore, True)

                        ' annullo
                        _rowOrdini = -1

                        ' After a header save _rowOrdini is -1, so another header save or a line
                        ' save needs a header row clicked again first.
                        ok = True

                    End If

                    '*******************************************************************************************************************************************
                    ' fine UPDATE intestazioni
                    '*******************************************************************************************************************************************
                    '*******************************************************************************************************************************************
                    ' UPDATE ARTICOLI IN ORDINE DI UN ORDINE
                    '*******************************************************************************************************************************************
                Case 1

                    cmd = _conn.CreateCommand

                    cmd.CommandText = "SP_UPDATE_VOCI_INORDINE_CLIENTI"
                    cmd.CommandType = CommandType.StoredProcedure

                    ' When the line was picked from the article list, that list's current row
                    ' replaces the last selected line, so the update acts on it.
                    If Me._isProvByListaArticoli Then Me._rowUltArtIns = MetodiGriglie.RigaUltimiArticoli(Me._ds, Me._rowCurrListaArticoli)
                    Dim codeVoceCliente As Object = Me._ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(Me._rowUltArtIns)("CODICEVOCE_OR_VOCECLIENTE")

                    ' codice voce cliente ( in inserimento coincide con il codice voce alla riga 0 )
                    OLD_FUNCTION.AddParameter(cmd, "@codeVoceCliente", ParameterDirection.Input, Me._ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(Me._rowUltArtIns)("CODICEVOCE_OR_VOCECLIENTE"), SqlDbType.NChar, 16)

                    ' codice Articolo
                    OLD_FUNCTION.AddParameter(cmd, "@codArticolo", ParameterDirection.Input, _codArticle, SqlDbType.NChar, 16)

                    ' unita di mis
                    OLD_FUNCTION.AddParameter(cmd, "@udm", ParameterDirection.Input, _cmbUnita.Text, SqlDbType.NVarChar, 5)


                    ' quantita
                    OLD_FUNCTION.AddParameter(cmd, "@quantita", ParameterDirection.Input, Funzioni.MettiVirgola(_txtQta.Text), SqlDbType.Float, 0)

                    ' prezzo
                    OLD_FUNCTION.AddParameter(cmd, "@prezzo", ParameterDirection.Input, Double.Parse(_txtPrzAcq.Text), SqlDbType.Float, 0)

                    ' denominazione cliente (in lettura)
                    OLD_FUNCTION.AddParameter(cmd, "@denominazioneCliente", ParameterDirection.Input, _cmbClienti.Text, SqlDbType.NVarChar, 0)

                    Dim parRes1 As SqlClient.SqlParameter = OLD_FUNCTION.AddParameter(cmd, "@codiceVoce", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                    Dim parRes2 As SqlClient.SqlParameter = OLD_FUNCTION.AddParameter(cmd, "@codiceVoceInOrdineCliente", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                    ' parametri standard
                    OLD_FUNCTION.AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                    OLD_FUNCTION.AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

                    If cmd.ExecuteNonQuery >= 1 Then

                        ' Scroll position and selected row are captured before the grid refresh so
                        ' the view can be put back as it was afterwards.
                        Dim scrollNow As Integer = _gridUltimiArticoli.PosizioneCorrenteVScroll
                        Dim selRowsIndex As Integer = _gridUltimiArticoli.CurrentRowIndex
                        UpdateGridUltimiArticoli(parRes1.Value.ToString, parRes2.Value.ToString, _gridUltimiArticoli, "ORDINI", _ds, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico, _codeVoceCliente, _rowOrdini, _rowUltArtIns, _codArticle)

                        _gridUltimiArticoli.VaiAllaRiga(scrollNow)

                        ' seleziono la riga precedentemente selezionata
                        _gridUltimiArticoli.CurrentRowIndex = selRowsIndex

                        Clear(_txtBarcodeArticolo, True)

                        _txtTotArticolo.Text = "0"

                        ' aggiorna totale ordine in alto (inserisce la differenza)
                        Dim totOrdine As Double = CalculateTotOrdine(_ds.Tables("ORDINI").Rows(_rowOrdini)("CODORDINE").ToString, _ds)
                        ' The total is recomputed from _ds for the order at _rowOrdini, so a
                        ' header must still be selected. Unlike the header save, a line save
                        ' leaves _rowOrdini set.
                        OLD_FUNCTION.WriteTextValue(_txtInsertTotOrdine, totOrdine)

                        ' annullo
                        _rowUltArtIns = -1

                        ok = True

                    End If


                    '*******************************************************************************************************************************************
                    ' fine UPDATE articoli in ordine di un ordine
                    '*******************************************************************************************************************************************
                Case Else


            End Select

        Catch ex As System.Exception

            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        Finally

            OLD_FUNCTION.CheckConnection(_conn)

        End Try

        Return ok

    End Function

    ''' <summary>
    ''' Effettua la cancellazione dell' ordine oppure delle righe dell'ordine
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Cancella() As Boolean

        ' Returns True only when the confirmed delete reports at least one affected row. A
        ' declined confirmation or an exception leaves it False.
        Dim ok As Boolean = False
        Dim cmd As SqlClient.SqlCommand = Nothing

        Try

            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection

            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Ordini)
            _conn.Open()

            Select Case _tabCompilazione.SelectedIndex

                '*******************************************************************************************************************************************
                ' DELETE INTESTAZIONI
                '*******************************************************************************************************************************************
                Case 0

                    ' Exit Function inside the Try still runs the Finally, so the connection
                    ' opened above goes through CheckConnection.
                    If Not VisualizzazioneMessaggi.MSG_QUESTION("Procedere con l'eliminazione dell' Intero Ordine ?", True) Then Exit Function

                    ' -1 marks no header selected, and then nothing is deleted even after the
                    ' confirmation.
                    If Me._rowOrdini >= 0 Then

                        cmd = _conn.CreateCommand

                        cmd.CommandText = "SP_DELETE_ORDINI"
                        cmd.CommandType = CommandType.StoredProcedure

                        ' cod ordine
                        Dim p1 As System.Data.SqlClient.SqlParameter = OLD_FUNCTION.AddParameter(cmd, "@codiceOrdine", ParameterDirection.InputOutput, _ds.Tables("ORDINI").Rows(_rowOrdini)("CODORDINE"), SqlDbType.NChar, 16)
                        ' keyaz
                        OLD_FUNCTION.AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                        ' codice Operatore
                        OLD_FUNCTION.AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)

                        ' The order code is read again from _ds while _rowOrdini still points at
                        ' the deleted row, before the header grid is reloaded and the index reset.
                        If cmd.ExecuteNonQuery >= 1 Then

                            '  Codice ORdine eliminato 
                            Dim codOrder As String = _ds.Tables("ORDINI").Rows(_rowOrdini)("CODORDINE").ToString

                            ' effettua la delete anche dalla griglia Ultimi articoli della tab di ricerca articoli con criteri avanzati
                            DeleteArticoliFromUltimiArticoliByCodOrdine(codOrder, _gridUltimiArticoli, "ORDINI", _ds, _rowUltArtIns, _countRigheArticoliEliminati, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico, _codeVoceCliente)

                            ' ricarica dal db la pagina parametrizzando il pageNumber così da eseguire la STORED PROCEDURE
                            ' di data output con le 20 righe che devono andare a riempire l'intestazione della griglia
                            PopolaGridFromDataTable("ORDINI", _gridIntestazioni, _ds, _TablesAlreadyAdded)

                            Me._rowOrdini = -1

                            Clear(_txtDenFornitore, True)

                            ok = True

                        End If

                    End If

                    '*******************************************************************************************************************************************
                    ' fine DELETE intestazioni
                    '*******************************************************************************************************************************************
                    '*******************************************************************************************************************************************
                    ' DELETE ARTICOLI IN ORDINE DI UN ORDINE
                    '*******************************************************************************************************************************************
                Case 1

                    If Not VisualizzazioneMessaggi.MSG_QUESTION("Procedere con l'eliminazione della riga ?", True) Then Exit Function

                    ' The same row substitution as in the update, so delete and update always act
                    ' on the same line.
                    If Me._isProvByListaArticoli Then Me._rowUltArtIns = MetodiGriglie.RigaUltimiArticoli(Me._ds, Me._rowCurrListaArticoli)

                    If _rowUltArtIns >= 0 Then

                        cmd = _conn.CreateCommand

                        cmd.CommandText = "SP_DELETE_VOCI_INORDINE_CLIENTI"
                        cmd.CommandType = CommandType.StoredProcedure

                        ' codice voce cliente
                        OLD_FUNCTION.AddParameter(cmd, "@codeVoceCliente", ParameterDirection.Input, _ds.Tables(GRIGLIAULTIMIARTICOLI).Rows(_rowUltArtIns)("CODICEVOCE_OR_VOCECLIENTE"), SqlDbType.NChar, 16)

                        ' codice voce
                        Dim p1 As SqlClient.SqlParameter = OLD_FUNCTION.AddParameter(cmd, "@codiceVoce", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                        ' codice voce in ordine cliente, permette di individuare univocamente la voce in inserimento nella tabella 
                        ' ORDINI_CLIENTI_VOCI
                        Dim p2 As SqlClient.SqlParameter = OLD_FUNCTION.AddParameter(cmd, "@codiceVoceInOrdineCliente", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                        ' parametri standard
                        OLD_FUNCTION.AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                        OLD_FUNCTION.AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)


                        ' The same rule as the update: a procedure reporting no row count leaves
                        ' the result False.
                        If cmd.ExecuteNonQuery >= 1 Then

                            Dim scrollNow As Integer = _gridUltimiArticoli.PosizioneCorrenteVScroll
                            Dim selRowsIndex As Integer = _gridUltimiArticoli.CurrentRowIndex

                            ' The row is taken out of the grid data and then the grid is reloaded.
                            ' Only the scroll position is restored afterwards, because the deleted
                            ' row is gone.
                            DeleteGridUltimiArticoli(p1.Value.ToString, p2.Value.ToString, _gridUltimiArticoli, "ORDINI", _ds, _rowUltArtIns, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico, _codeVoceCliente, _countRigheArticoliEliminati)

                            LoadGridUltimiArticoli(_gridUltimiArticoli, "ORDINI", _ds, _codeVoceCliente, _TablesAlreadyAddedGridUltimiArticoli, Me._isProvByOrdineAutomatico)

                            _gridUltimiArticoli.VaiAllaRiga(scrollNow)

                            Me._rowUltArtIns = -1

                            Clear(_txtBarcodeArticolo, True)
                            _txtTotArticolo.Text = "0"


                            ' aggiorna totale ordine in alto (inserisce la differenza)
                            Dim totOrdine As Double = CalculateTotOrdine(_ds.Tables("ORDINI").Rows(_rowOrdini)("CODORDINE").ToString, _ds)
                            ' As with the line update, this needs _rowOrdini to still point at the
                            ' order header.
                            OLD_FUNCTION.WriteTextValue(_txtInsertTotOrdine, totOrdine)


                            ok = True
                        End If

                    End If

                    '*******************************************************************************************************************************************
                    ' fine delete articoli in ordine di un ordine
                    '*******************************************************************************************************************************************
                Case Else

            End Select

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        Finally

            OLD_FUNCTION.CheckConnection(_conn)

        End Try

        Return ok

    End Function

#End Region

    ''' <summary>
    ''' Loads the clicked header row into the edit fields. _rowOrdini is stored last, so if a lookup
    ''' throws, the previous selection stays as it was.
    ''' </summary>
    Private Sub _gridIntestazioni_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridIntestazioni.MouseDown

        Dim cmd As SqlClient.SqlCommand = Nothing

        Try

            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection

            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Ordini)
            ' The connection is opened before the hit test, so the early Exit Sub below still
            ' passes through the Finally.
            _conn.Open()

            ' Method to Show Selected Row Values in TextBox
            Dim dinfo As DataGrid.HitTestInfo = _gridIntestazioni.HitTest(e.X, e.Y)

            ' se ho premuto al di fuori delle colonne abilitate esco
            If dinfo.Column = -1 Then Exit Sub

            ' seleziono la riga della griglia dell' ordine 
            Dim rowOrder As Integer = dinfo.Row

            ' verifico che al di fuori la riga della griglia siamo cmq all'interno
            ' delle righe con dati caricati
            If _gridIntestazioni.DataSource.GetType.ToString = "System.Data.DataTable" Then

                ' table datasode della griglia intestazione
                Dim tableInt As System.Data.DataTable = CType(_gridIntestazioni.DataSource, System.Data.DataTable)

                ' HitTest can return a row index beyond the loaded data, so the row is checked
                ' against the count of rows the grid shows. Row -1 means no data row was hit.
                Dim rowcount As Integer = tableInt.DefaultView.Count

                If rowOrder > -1 And rowOrder < rowcount Then
                    ' The grid shows the table's default view, which may be sorted; map the
                    ' view row back to its index in the table.
                    rowOrder = tableInt.Rows.IndexOf(tableInt.DefaultView(rowOrder).Row)


                    ' riempio le NUOVE textbox necessarie per l' inserimento di una riga di articolo
                    OLD_FUNCTION.WriteTextValue(_txtDenFornitore, tableInt.Rows(rowOrder)("DENOMINAZIONEFORNITORE"))
                    OLD_FUNCTION.WriteTextValue(_txtNOrd, tableInt.Rows(rowOrder)("NUMEROORDINE"))

                    ' forzo metodo evento change della data creazione per valorizzare data ricezione
                    _dtpDataCreazione.Value = Date.Parse(tableInt.Rows(rowOrder)("DATACREAZIONE").ToString & " " & tableInt.Rows(rowOrder)("ORARIOCREAZIONE").ToString)

                    ' This is set after the creation date so the stored reception date replaces
                    ' whatever the creation date's change handler wrote. Both parses follow the
                    ' current culture. The creation value is built from the date text, a space and
                    ' the time text.
                    _dtpDataRicezione.Value = Date.Parse(tableInt.Rows(rowOrder)("DATARECEPTION").ToString)

                    ' One command serves both lookups. The payment lookup does not clear
                    ' parameters, so it must run first on the fresh command. The company lookup
                    ' clears them before adding its own.
                    cmd = _conn.CreateCommand

                    ' RECUPERO PAGAMENTO
                    Dim codPagamento As String = tableInt.Rows(rowOrder)("CODPAGAMENTO").ToString
                    Dim pagamento As String = GetDenominazionePagamento(cmd, codPagamento)

                    ' imposto la combo per la visualizzazione del pagamento
                    _cmbPagamenti.Text = pagamento

                    ' RECUPERO AZIENDA INTERNA
                    Dim codOrdine As String = tableInt.Rows(rowOrder)("CODORDINE").ToString
                    Dim denAzienda As String = GetDenominazioneAzienda(cmd, codOrdine)

                    ' imposto la combo per la visualizzazione dell'azienda
                    If Me._cmbAzienda.Items.Contains(denAzienda) Then
                        ' The Contains check keeps repeated clicks on the same order from adding
                        ' the company name twice.
                        Me._cmbAzienda.Text = denAzienda
                    Else
                        ' The name is added to the list before Text is set, so the combo can show
                        ' a company that was not among its items.
                        Me._cmbAzienda.Items.Add(denAzienda)
                        Me._cmbAzienda.Text = denAzienda
                    End If

                    ' imposto il pulsante inserisci del menù Salva
                    CType(Me.Parent.Controls(BOTTONE_INSERISCI), Button).Text = Libreria_Impostazioni._DG("08050503")

                    ' imposto il pulsante elimina del menù 
                    CType(Me.Parent.Controls(BOTTONE_CANCELLA), Button).Enabled = True

                    ' imposto il pulsante sposta ordine del menù 
                    CType(Me.Parent.Controls(BOTTONE_SPOSTA_ORDINE), Button).Enabled = True

                    ' imposto il pulsante annulla del menù
                    CType(Me.Parent.Controls(BOTTONE_ANNULLA), Button).Text = Libreria_Impostazioni._DG("08050504")

                    ' memorizzo la riga della griglia
                    Me._rowOrdini = rowOrder

                End If

            End If

            Clear(_txtDenFornitore, False)

        Catch ex As System.Exception

            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        Finally

            OLD_FUNCTION.CheckConnection(_conn)

        End Try

    End Sub


#Region "Funzioni"

    Private Function GetDenominazioneAzienda(ByVal cmd As SqlClient.SqlCommand, ByVal codOrdine As String) As String

        Dim prmRes As SqlClient.SqlParameter

        prmRes = Nothing

        ' The command may still carry the payment lookup's parameters, and the procedure would
        ' reject the extra ones.
        cmd.Parameters.Clear()
        cmd.CommandType = CommandType.StoredProcedure

        cmd.CommandText = "SP_SELECT_AZIENDA_BYCODORDINE"

        ' cod ordine
        OLD_FUNCTION.AddParameter(cmd, "@codOrdine", ParameterDirection.Input, codOrdine, SqlDbType.NChar, 16)

        ' Parametro di ritorno contente la denominazione dell'azienda
        prmRes = OLD_FUNCTION.AddParameter(cmd, "@denAzienda", ParameterDirection.Output, "", SqlDbType.NVarChar, 100)

        cmd.ExecuteNonQuery()

        Return prmRes.Value.ToString()

    End Function

    ''' <summary>
    ''' Returns the payment name for a payment code, or an empty string when the output is NULL. The
    ''' parameters are not cleared, so the caller must pass a command with none.
    ''' </summary>
    Private Function GetDenominazionePagamento(ByVal cmd As SqlClient.SqlCommand, ByVal codPagamento As String) As String

        Dim prmRes As SqlClient.SqlParameter

        prmRes = Nothing

        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "SP_SELECT_TIPOLOGIEPAGAMENTI_BYCODE"

        ' cod pagamento
        OLD_FUNCTION.AddParameter(cmd, "@code", ParameterDirection.Input, codPagamento, SqlDbType.NChar, 16)

        ' Parametro di ritorno contente la denominazione del pagamento
        prmRes = OLD_FUNCTION.AddParameter(cmd, "@denPagamento", ParameterDirection.Output, "", SqlDbType.NVarChar, 100)

        cmd.ExecuteNonQuery()

        Return prmRes.Value.ToString()

    End Function


#End Region

End Class
