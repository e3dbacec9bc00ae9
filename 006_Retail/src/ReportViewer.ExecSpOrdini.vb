' Runs SQL Server stored procedures that prepare report data: stock movements for one product,
' totals for external and internal order lists by status, an order check for spreadsheet output,
' and one call with no outputs. Every method follows the same path. It reuses or creates the
' shared _conn, sets its connection string and opens it. It then builds a stored-procedure
' command, executes it, and copies any output parameters into _report, and its Finally hands _conn
' to CheckConnection. Inputs come from form fields (_azienda, the two search dates, _codFornitore,
' _codCliente, _codProdotto), so these and _report must be set before the call. Failures are
' logged through TraceErr and signalled only by setting the ByRef pErrCode to -1.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports ElriTor

Partial Public Class ReportViewer
    Inherits System.Windows.Forms.Form

    ' Variabili di modulo

#Region "Parameters Declaration"

#Region "Report variable"
#End Region

    ' Ragione sociale

    ' Azienda

    ' Data Inizio Ricerca

    ' Data Fine Ricerca

    ' Codice Prodotto

    ' Codice Cliente

    ' Codice Fornitore

    ' Descrizione Prodotto

    ' Codice Ordine (da passare in input laddove necessario per la stampa Ordini in XLS)

#End Region

#Region "2015-04-11 Statistiche Riparti/Articoli - Dettaglio Movimenti"

    ''' <summary>
    ''' Calls SP_PRE_GET_MOVIMENTI_GIACENZE for _codProdotto and _azienda, copies its nine output
    ''' values into _report parameters, then calls ParametersConfigure. pErrCode is written only on
    ''' failure and never reset to zero, so the caller must initialise it to tell success from
    ''' failure.
    ''' </summary>
    Private Sub ExecSpPreGetStatistica_Movimenti(ByRef pErrCode As Short)
        Try
            ' Initialize connection object
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            ' Setting ConnectionString or calling Open on a connection that is still open throws
            ' InvalidOperationException. This step therefore relies on _conn being closed after
            ' the previous call; if it is not, the exception lands in the Catch and pErrCode
            ' becomes -1.
            _conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.All)
            _conn.Open()
            ' CreateCommand binds the command to _conn, so it runs on the connection just opened
            ' without assigning Connection separately.
            Dim cmd As SqlCommand = _conn.CreateCommand
            With cmd
                .CommandText = "SP_PRE_GET_MOVIMENTI_GIACENZE"
                .CommandType = CommandType.StoredProcedure
                ' Inputs are fixed-length NChar: 16 characters for product and supplier codes, 3
                ' for the company code.
                AddParameter(cmd, "@codProdotto", ParameterDirection.Input, _codProdotto, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codAzienda", ParameterDirection.Input, _azienda, SqlDbType.NChar, 3)
                ' Initial values of Output parameters ("" or 0) are not sent to the server; they
                ' only fill Value until ExecuteNonQuery returns. A NULL output comes back as
                ' DBNull, whose ToString is an empty string, so the report then receives blank
                ' text rather than an error.
                Dim bCodiceFornitore As SqlParameter = AddParameter(cmd, "@codiceFornitore", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                Dim bUconfezione As SqlParameter = AddParameter(cmd, "@udm", ParameterDirection.Output, "", SqlDbType.VarChar, 50)
                Dim bUsfusa As SqlParameter = AddParameter(cmd, "@udma", ParameterDirection.Output, "", SqlDbType.VarChar, 50)
                Dim bGiacenzaIniziale As SqlParameter = AddParameter(cmd, "@giacenzaIniziale", ParameterDirection.Output, 0, SqlDbType.Float, 0)
                Dim bVariazione As SqlParameter = AddParameter(cmd, "@variazione", ParameterDirection.Output, 0, SqlDbType.Float, 0)
                Dim bGiacenzaFinale As SqlParameter = AddParameter(cmd, "@giacenzaFinale", ParameterDirection.Output, 0, SqlDbType.Float, 0)
                Dim bGiacenzaInizialeSfuso As SqlParameter = AddParameter(cmd, "@giacenzaSfusoIniziale", ParameterDirection.Output, 0, SqlDbType.Float, 0)
                Dim bVariazioneSfuso As SqlParameter = AddParameter(cmd, "@variazioneSfuso", ParameterDirection.Output, 0, SqlDbType.Float, 0)
                Dim bGiacenzaFinaleSfuso As SqlParameter = AddParameter(cmd, "@giacenzaSfusoFinale", ParameterDirection.Output, 0, SqlDbType.Float, 0)

                ' Output values are readable only after this returns; any result rows the
                ' procedure produces are discarded by ExecuteNonQuery.
                .ExecuteNonQuery()

                'Stampo paramtri passati alla stampa
                _report.SetParameterValue("nomeRagioneSociale", _ragioneSociale)
                ' _report must already hold a report defining each of these parameter names; an
                ' unknown name makes the Crystal Reports engine raise an exception, which ends in
                ' the Catch and leaves the later parameters unset. The report's codiceProdotto
                ' parameter is filled from the @codiceFornitore output, not from the _codProdotto
                ' input. Being declared NChar(16), that output comes back right-padded with
                ' spaces, so "AB12" arrives as 16 characters.
                _report.SetParameterValue("depositoAzienda", _azienda)

                ' Codice prodotto
                _report.SetParameterValue("codiceProdotto", bCodiceFornitore.Value.ToString())

                'Descrizione prodotto
                _report.SetParameterValue("descrizioneProdotto", _descProdotto)

                ' Unita di misura
                _report.SetParameterValue("udm", bUconfezione.Value.ToString())

                ' Unita' di misura alternativa
                _report.SetParameterValue("udma", bUsfusa.Value.ToString())

                ' Giacenze
                _report.SetParameterValue("giacenzaIniziale", bGiacenzaIniziale.Value.ToString())
                ' Quantities are Float outputs turned to text with Double.ToString, which uses the
                ' current culture: 12.5 reaches the report as "12,5" under an Italian culture and
                ' "12.5" under an English one.
                _report.SetParameterValue("variazione", bVariazione.Value.ToString())
                _report.SetParameterValue("giacenzaFinale", bGiacenzaFinale.Value.ToString())
                _report.SetParameterValue("giacenzaInizialeSfuso", bGiacenzaInizialeSfuso.Value.ToString())
                _report.SetParameterValue("variazioneSfuso", bVariazioneSfuso.Value.ToString())
                _report.SetParameterValue("giacenzaFinaleSfuso", bGiacenzaFinaleSfuso.Value.ToString())

                ' Reached only when the procedure and every assignment above succeeded; any
                ' earlier exception skips it.
                ParametersConfigure()

            End With
        Catch ex As Exception
            ' The exception is logged with the error root and mode from Libreria_Impostazioni and
            ' not rethrown, so the caller learns of the failure only through pErrCode.
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            pErrCode = -1
        Finally
            ' Runs on success and failure alike, including when Open itself failed, so
            ' CheckConnection gets _conn in whatever state the Try left it.
            CheckConnection(_conn)
        End Try
    End Sub

#End Region

#Region "2015-04-11 Stampa Ordini Esterni"

    ''' <summary>
    ''' Calls SP_PRE_GET_ORDINI_ESTERNI_IN_COMPILAZIONE for the date range, company and supplier,
    ''' and passes the single total it returns to the report's granTotale parameter. The next three
    ''' external-order methods differ from this one only in the procedure they name.
    ''' </summary>
    Private Sub ExecSpPreGetOrdiniEsterniInCompilazione(ByRef pErrCode As Short)
        Try
            'Inizializzo oggetto connessione 
            If IsNothing(_conn) Then
                _conn = New SqlConnection()
            End If
            ' Same connection sequence as the stock report: _conn must be closed on entry or this
            ' assignment throws.
            _conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.All)
            _conn.Open()

            Dim cmd As SqlCommand = _conn.CreateCommand()
            With cmd
                'Imposto comando
                .CommandText = "SP_PRE_GET_ORDINI_ESTERNI_IN_COMPILAZIONE"
                .CommandType = CommandType.StoredProcedure

                'parametri
                AddParameter(cmd, "@dataInizioRicerca", ParameterDirection.Input, _dataInizioVenditaArticoli, SqlDbType.SmallDateTime, 0)
                ' SmallDateTime accepts only 1900-01-01 through 2079-06-06 and keeps minutes, not
                ' seconds: 10:15:29 is stored as 10:15 and 10:15:30 as 10:16. A date outside that
                ' range makes the call fail and sets pErrCode to -1.
                AddParameter(cmd, "@dataFineRicerca", ParameterDirection.Input, _dataFineVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(cmd, "@codAzienda", ParameterDirection.Input, _azienda, SqlDbType.NChar, 3)
                ' _codFornitore is sent only by the four external-order methods. The total
                ' returned in @totaleOrdini is a VarChar(100), so it arrives as text already
                ' formatted by the procedure and goes to granTotale unchanged; a NULL total
                ' becomes an empty string.
                AddParameter(cmd, "@codefornitore", ParameterDirection.Input, _codFornitore, SqlDbType.NChar, 16)

                'variabile synonym
                Dim bGranTot As SqlParameter = AddParameter(cmd, "@totaleOrdini", ParameterDirection.Output, 0, SqlDbType.VarChar, 100)

                'esegue la query
                .ExecuteNonQuery()

                'passa al report
                _report.SetParameterValue("granTotale", bGranTot.Value.ToString())

            End With
        Catch ex As Exception
            ' Any failure, from opening the connection to setting granTotale, leaves the report
            ' parameter at whatever it held before.
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            pErrCode = -1
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the in-compilation external report, using
    ''' SP_PRE_GET_ORDINI_ESTERNI_IN_SPEDIZIONE; the total again goes to granTotale.
    ''' </summary>
    Private Sub ExecSpPreGetOrdiniEsterniInSpedizione(ByRef pErrCode As Short)
        Try
            'Inizializzo oggetto connessione 
            If IsNothing(_conn) Then
                _conn = New SqlConnection()
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.All)
            _conn.Open()

            Dim cmd As SqlCommand = _conn.CreateCommand()
            With cmd
                'Imposto comando
                .CommandText = "SP_PRE_GET_ORDINI_ESTERNI_IN_SPEDIZIONE"
                .CommandType = CommandType.StoredProcedure

                'parametri
                AddParameter(cmd, "@dataInizioRicerca", ParameterDirection.Input, _dataInizioVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(cmd, "@dataFineRicerca", ParameterDirection.Input, _dataFineVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(cmd, "@codAzienda", ParameterDirection.Input, _azienda, SqlDbType.NChar, 3)
                ' Parameter names are sent as written, including the lower-case @codefornitore
                ' spelling, and must match the procedure's declared names.
                AddParameter(cmd, "@codefornitore", ParameterDirection.Input, _codFornitore, SqlDbType.NChar, 16)

                'variabile synonym
                Dim bGranTot As SqlParameter = AddParameter(cmd, "@totaleOrdini", ParameterDirection.Output, 0, SqlDbType.VarChar, 100)

                'esegue la query
                .ExecuteNonQuery()

                'passa al report
                _report.SetParameterValue("granTotale", bGranTot.Value.ToString())

            End With
        Catch ex As Exception
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            pErrCode = -1
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' External-order total using SP_PRE_GET_ORDINI_ESTERNI_IN_EVASIONE, with the same four inputs
    ''' and the same granTotale output.
    ''' </summary>
    Private Sub ExecSpPreGetOrdiniEsterniInEvasione(ByRef pErrCode As Short)
        Try
            'Inizializzo oggetto connessione 
            If IsNothing(_conn) Then
                _conn = New SqlConnection()
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.All)
            _conn.Open()

            Dim cmd As SqlCommand = _conn.CreateCommand()
            With cmd
                'Imposto comando
                .CommandText = "SP_PRE_GET_ORDINI_ESTERNI_IN_EVASIONE"
                .CommandType = CommandType.StoredProcedure

                'parametri
                AddParameter(cmd, "@dataInizioRicerca", ParameterDirection.Input, _dataInizioVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(cmd, "@dataFineRicerca", ParameterDirection.Input, _dataFineVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(cmd, "@codAzienda", ParameterDirection.Input, _azienda, SqlDbType.NChar, 3)
                AddParameter(cmd, "@codefornitore", ParameterDirection.Input, _codFornitore, SqlDbType.NChar, 16)

                'variabile synonym
                Dim bGranTot As SqlParameter = AddParameter(cmd, "@totaleOrdini", ParameterDirection.Output, 0, SqlDbType.VarChar, 100)

                'esegue la query
                .ExecuteNonQuery()

                'passa al report
                _report.SetParameterValue("granTotale", bGranTot.Value.ToString())
            End With
        Catch ex As Exception
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            pErrCode = -1
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' External-order total using SP_PRE_GET_ORDINI_ESTERNI_DA_SALDARE, with the same four inputs
    ''' and granTotale output as the other external reports.
    ''' </summary>
    Private Sub ExecSpPreGetOrdiniEsterniDaSaldare(ByRef pErrCode As Short)
        Try
            'Inizializzo oggetto connessione 
            If IsNothing(_conn) Then
                _conn = New SqlConnection()
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.All)
            _conn.Open()

            Dim cmd As SqlCommand = _conn.CreateCommand()
            With cmd
                'Imposto comando
                .CommandText = "SP_PRE_GET_ORDINI_ESTERNI_DA_SALDARE"
                .CommandType = CommandType.StoredProcedure

                'parametri
                AddParameter(cmd, "@dataInizioRicerca", ParameterDirection.Input, _dataInizioVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(cmd, "@dataFineRicerca", ParameterDirection.Input, _dataFineVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(cmd, "@codAzienda", ParameterDirection.Input, _azienda, SqlDbType.NChar, 3)
                AddParameter(cmd, "@codefornitore", ParameterDirection.Input, _codFornitore, SqlDbType.NChar, 16)

                'variabile synonym
                Dim bGranTot As SqlParameter = AddParameter(cmd, "@totaleOrdini", ParameterDirection.Output, 0, SqlDbType.VarChar, 100)

                'esegue la query
                .ExecuteNonQuery()

                'passa al report
                _report.SetParameterValue("granTotale", bGranTot.Value.ToString())
            End With
        Catch ex As Exception
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            pErrCode = -1
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

#End Region

#Region "2015-04-11 Stampa Ordini Interni"

    ''' <summary>
    ''' Internal-order counterpart of the external reports: only the date range and company are
    ''' sent, so _codFornitore has no effect on this total. The other internal-order methods differ
    ''' from this one only in the procedure name.
    ''' </summary>
    Private Sub ExecSpPreGetOrdiniInterniInCompilazione(ByRef pErrCode As Short)
        Try
            'Inizializzo oggetto connessione 
            If IsNothing(_conn) Then
                _conn = New SqlConnection()
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.All)
            _conn.Open()

            Dim cmd As SqlCommand = _conn.CreateCommand()
            With cmd
                'Imposto comando
                .CommandText = "SP_PRE_GET_ORDINI_INTERNI_IN_COMPILAZIONE"
                .CommandType = CommandType.StoredProcedure

                'parametri
                AddParameter(cmd, "@dataInizioRicerca", ParameterDirection.Input, _dataInizioVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(cmd, "@dataFineRicerca", ParameterDirection.Input, _dataFineVenditaArticoli, SqlDbType.SmallDateTime, 0)
                ' The date fields are shared with the external reports, so one date selection
                ' drives every order total in this class.
                AddParameter(cmd, "@codAzienda", ParameterDirection.Input, _azienda, SqlDbType.NChar, 3)
                'variabile synonym
                Dim bGranTot As SqlParameter = AddParameter(cmd, "@totaleOrdini", ParameterDirection.Output, 0, SqlDbType.VarChar, 100)

                'esegue la query
                .ExecuteNonQuery()

                'passa al report
                _report.SetParameterValue("granTotale", bGranTot.Value.ToString())

            End With
        Catch ex As Exception
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            pErrCode = -1
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Internal-order total using SP_PRE_GET_ORDINI_INTERNI_IN_SPEDIZIONE, written to granTotale.
    ''' </summary>
    Private Sub ExecSpPreGetOrdiniInterniInSpedizione(ByRef pErrCode As Short)
        Try
            'Inizializzo oggetto connessione 
            If IsNothing(_conn) Then
                _conn = New SqlConnection()
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.All)
            _conn.Open()

            Dim cmd As SqlCommand = _conn.CreateCommand()
            With cmd
                'Imposto comando
                .CommandText = "SP_PRE_GET_ORDINI_INTERNI_IN_SPEDIZIONE"
                .CommandType = CommandType.StoredProcedure

                'parametri
                AddParameter(cmd, "@dataInizioRicerca", ParameterDirection.Input, _dataInizioVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(cmd, "@dataFineRicerca", ParameterDirection.Input, _dataFineVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(cmd, "@codAzienda", ParameterDirection.Input, _azienda, SqlDbType.NChar, 3)

                'variabile synonym
                Dim bGranTot As SqlParameter = AddParameter(cmd, "@totaleOrdini", ParameterDirection.Output, 0, SqlDbType.VarChar, 100)

                'esegue la query
                .ExecuteNonQuery()

                'passa al report
                _report.SetParameterValue("granTotale", bGranTot.Value.ToString())

            End With
        Catch ex As Exception
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            pErrCode = -1
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Internal-order total using SP_PRE_GET_ORDINI_INTERNI_IN_EVASIONE, written to granTotale.
    ''' </summary>
    Private Sub ExecSpPreGetOrdiniInterniInEvasione(ByRef pErrCode As Short)
        Try
            'Inizializzo oggetto connessione 
            If IsNothing(_conn) Then
                _conn = New SqlConnection()
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.All)
            _conn.Open()

            Dim cmd As SqlCommand = _conn.CreateCommand()
            With cmd
                'Imposto comando
                .CommandText = "SP_PRE_GET_ORDINI_INTERNI_IN_EVASIONE"
                .CommandType = CommandType.StoredProcedure

                'parametri
                AddParameter(cmd, "@dataInizioRicerca", ParameterDirection.Input, _dataInizioVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(cmd, "@dataFineRicerca", ParameterDirection.Input, _dataFineVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(cmd, "@codAzienda", ParameterDirection.Input, _azienda, SqlDbType.NChar, 3)

                'variabile synonym
                Dim bGranTot As SqlParameter = AddParameter(cmd, "@totaleOrdini", ParameterDirection.Output, 0, SqlDbType.VarChar, 100)

                'esegue la query
                .ExecuteNonQuery()

                'passa al report
                _report.SetParameterValue("granTotale", bGranTot.Value.ToString())

            End With
        Catch ex As Exception
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            pErrCode = -1
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Internal-order total using SP_PRE_GET_ORDINI_INTERNI_DA_SALDARE, written to granTotale.
    ''' </summary>
    Private Sub ExecSpPreGetOrdiniInterniDaSaldare(ByRef pErrCode As Short)
        Try
            'Inizializzo oggetto connessione 
            If IsNothing(_conn) Then
                _conn = New SqlConnection()
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.All)
            _conn.Open()

            Dim cmd As SqlCommand = _conn.CreateCommand()
            With cmd
                'Imposto comando
                .CommandText = "SP_PRE_GET_ORDINI_INTERNI_DA_SALDARE"
                .CommandType = CommandType.StoredProcedure

                'parametri
                AddParameter(cmd, "@dataInizioRicerca", ParameterDirection.Input, _dataInizioVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(cmd, "@dataFineRicerca", ParameterDirection.Input, _dataFineVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(cmd, "@codAzienda", ParameterDirection.Input, _azienda, SqlDbType.NChar, 3)
                'variabile synonym
                Dim bGranTot As SqlParameter = AddParameter(cmd, "@totaleOrdini", ParameterDirection.Output, 0, SqlDbType.VarChar, 100)

                'esegue la query
                .ExecuteNonQuery()

                'passa al report
                _report.SetParameterValue("granTotale", bGranTot.Value.ToString())

            End With
        Catch ex As Exception
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            pErrCode = -1
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Internal-order total using SP_PRE_GET_ORDINI_INTERNI_IN_RICEZIONE; this status has no
    ''' external-order method in this class.
    ''' </summary>
    Private Sub ExecSpPreGetOrdiniInterniInRicezione(ByRef pErrCode As Short)
        Try
            'Inizializzo oggetto connessione 
            If IsNothing(_conn) Then
                _conn = New SqlConnection()
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.All)
            _conn.Open()

            Dim cmd As SqlCommand = _conn.CreateCommand()
            With cmd
                'Imposto comando
                .CommandText = "SP_PRE_GET_ORDINI_INTERNI_IN_RICEZIONE"
                .CommandType = CommandType.StoredProcedure

                'parametri
                AddParameter(cmd, "@dataInizioRicerca", ParameterDirection.Input, _dataInizioVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(cmd, "@dataFineRicerca", ParameterDirection.Input, _dataFineVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(cmd, "@codAzienda", ParameterDirection.Input, _azienda, SqlDbType.NChar, 3)

                'variabile synonym
                Dim bGranTot As SqlParameter = AddParameter(cmd, "@totaleOrdini", ParameterDirection.Output, 0, SqlDbType.VarChar, 100)

                'esegue la query
                .ExecuteNonQuery()

                'passa al report
                _report.SetParameterValue("granTotale", bGranTot.Value.ToString())

            End With
        Catch ex As Exception
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            pErrCode = -1
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

#End Region

#Region "2015-05-05 Stampa ordine Formato XLS"
    Private Sub ExecSpPreGetStampaOrdineXLS(ByRef pErrCode As Short)
        Try
            'Inizializzo oggetto connessione 
            If IsNothing(_conn) Then
                _conn = New SqlConnection()
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.All)
            _conn.Open()

            Dim cmd As SqlCommand = _conn.CreateCommand()
            With cmd
                'Imposto comando
                .CommandText = "SP_SELECT_ORDINE_LOGISTA_BY_CODORDINE"
                .CommandType = CommandType.StoredProcedure

                'parametri
                AddParameter(cmd, "@codOrdine", ParameterDirection.Input, _codiceOrdinePerXLS, SqlDbType.NChar, 16)
                ' The company key comes from AppParameters.Azienda, not from the _azienda field
                ' the other methods use, so changing _azienda does not affect this call.
                AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)

                'variabile di ritorno
                Dim retVar As SqlParameter = AddParameter(cmd, "@ERR_DESC", ParameterDirection.Output, "", SqlDbType.VarChar, 200)
                'esegue la query
                .ExecuteNonQuery()

                ' The comparison is exact, so "OK! " with a trailing space fails. Any value other
                ' than "OK!", including NULL, ends in the Catch: the procedure's message is logged
                ' through TraceErr and pErrCode becomes -1.
                If Not cmd.Parameters("@ERR_DESC").Value.ToString = "OK!" Then
                    Throw New Exception(CStr(cmd.Parameters("@ERR_DESC").Value))
                End If
            End With
        Catch ex As Exception
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            pErrCode = -1
        Finally
            CheckConnection(_conn)
        End Try
    End Sub
#End Region

#Region "2015-02-05 Stampa Attestato vendita"
    ''' <summary>
    ''' Runs SP_PRE_GET_STAMPA_ATTESTATO_VENDITA for company, date range and _codCliente. It has no
    ''' output parameters and sets nothing on _report, so its only visible result is pErrCode on
    ''' failure.
    ''' </summary>
    Private Sub ExecSpPreGetAttestatoVendita(ByRef pErrCode As Short)
        Try
            'Inizializzo oggetto connessione 
            If IsNothing(_conn) Then
                _conn = New SqlConnection()
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.All)
            _conn.Open()

            Dim cmd As SqlCommand = _conn.CreateCommand()
            With cmd
                'Imposto comando
                .CommandText = "SP_PRE_GET_STAMPA_ATTESTATO_VENDITA"
                .CommandType = CommandType.StoredProcedure
                ' A CommandTimeout of 0 removes the time limit that the other methods keep at the
                ' 30-second default, so this call waits as long as the server takes.
                .CommandTimeout = 0

                'parametri
                AddParameter(cmd, "@codazienda", ParameterDirection.Input, _azienda, SqlDbType.NChar, 3)
                ' The company is listed first here, unlike in the order methods. The order does
                ' not matter because stored-procedure parameters are bound by name.
                AddParameter(cmd, "@dataInizioRicerca", ParameterDirection.Input, _dataInizioVenditaArticoli, SqlDbType.SmallDateTime, 0)
                AddParameter(cmd, "@dataFineRicerca", ParameterDirection.Input, _dataFineVenditaArticoli, SqlDbType.SmallDateTime, 0)
                ' _codCliente is read only by this method in this file; a value longer than 16
                ' characters does not fit the declared NChar size.
                AddParameter(cmd, "@codcliente", ParameterDirection.Input, _codCliente, SqlDbType.NChar, 16)

                'esegue la query
                .ExecuteNonQuery()

            End With
        Catch ex As Exception
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            pErrCode = -1
        Finally
            ' As in every method here, this also runs when Open failed, so _conn may reach
            ' CheckConnection closed.
            CheckConnection(_conn)
        End Try
    End Sub
#End Region

End Class
