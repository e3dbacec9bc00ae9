' Runs the stored procedures that prepare data for this form's Crystal Reports prints: internal
' DDT, sales by article and pack, stock, orders, U88 sheets and deferred invoices. Each Exec
' method follows the same path. It creates the shared _conn if missing, points it at the LibPos
' connection string and opens it. It then builds a stored-procedure command from the form's
' fields, runs it with ExecuteNonQuery and passes the connection to CheckConnection in Finally.
' The U88 methods also copy output parameters into their data holders before calling
' ParametersConfigure. Failures are traced and reported only by setting the ByRef pErrCode to -1,
' so callers must initialize it themselves.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Color

Imports System.Data.SqlClient
Imports ElriTor
Imports LibreriaRegistratori
Imports ConsoleIxnedor.BasicLibrary
Imports ConsoleIxnedor.CommonConsole
Imports LIBOrdini.GestioneOrdini

Imports ExcelEngine

Imports System.Runtime.InteropServices
Partial Public Class ReportViewer


    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the data behind the internal DDT print for the order and DDT codes in _datiDDT; no
    ''' CommandTimeout is set here, so the ADO.NET default of 30 seconds applies, unlike the report
    ''' queries below that disable it.
    ''' </summary>
    Private Sub ExecSpPreDdtInterno(ByRef pErrCode As Short)
        Try
            ' _conn is a form field shared by every Exec method in this file; it is created once
            ' on first use and then reused across calls.
            If IsNothing(Me._conn) Then
                Me._conn = New SqlConnection
            End If
            ' The connection string is reassigned on every call; SqlConnection only accepts a new
            ' ConnectionString while closed, so a call that finds _conn still open fails here and
            ' is reported through pErrCode.
            Me._conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.LibPos)
            Me._conn.Open()
            Dim cmd1 As SqlCommand = Me._conn.CreateCommand
            With cmd1
                .CommandText = "SP_PRE_GET_DDT_INTERNO"
                .CommandType = CommandType.StoredProcedure
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codOrdine", ParameterDirection.Input, Me._datiDDT.codOrdine, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codeDDT", ParameterDirection.Input, Me._datiDDT.codiceDDT, SqlDbType.NChar, 16)
                ' Any rows the procedure returns are discarded; it runs only for its effect on the
                ' database, which the report then reads.
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            ' Only the failure path writes pErrCode; a caller that passes 0 in can test for -1
            ' afterwards.
            pErrCode = -1
        Finally
            ' Runs on success and failure alike, so whatever CheckConnection does with _conn also
            ' happens when Open or the procedure threw.
            ElriTor.OLD_FUNCTION.CheckConnection(Me._conn)
        End Try
    End Sub
    ''' <summary>
    ''' Prepares the sales-by-article-and-pack report for the date range and filters held in the
    ''' form fields, choosing among six stored procedures by secondary mode and price list.
    ''' </summary>
    Private Sub ExecSpVenditaArticoliConfezioniInData(ByRef pErrCode As Short)
        Dim attachIncorso As Boolean = False
        Dim attachNow As Boolean = False
        Try
            ' Either mode flag enables secondary database handling. attachIncorso records an
            ' attachment that already existed, while attachNow records one made by this call.
            ' Finally undoes only the one recorded in attachNow.
            If Me._modalitaSecondaria = True Or _modalitaSecondaria_all = True Then

                If ElriTor.GestioneDBSecondario.getAttachState(ElriTor.AppParameters.Postazione) = True Then
                    attachIncorso = True
                Else
                    ' If this call returns False, neither flag is set, and the choice below falls
                    ' back to the primary-only procedures even though a secondary mode was
                    ' requested.
                    If ElriTor.GestioneDBSecondario.setAttachDetach(ElriTor.AppParameters.Postazione) = True Then
                        attachNow = True
                    End If
                End If

            End If
            If IsNothing(Me._conn) Then
                Me._conn = New SqlConnection
            End If
            Me._conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.LibPos)
            Me._conn.Open()
            Dim cmd1 As SqlCommand = Me._conn.CreateCommand
            With cmd1
                ' A timeout of 0 lets the query run without limit, so a wide date range is not cut
                ' off after the default 30 seconds.
                .CommandTimeout = 0
                ' _modalitaSecondaria is tested first, so when both flags are set the SECONDARY
                ' procedures win over the UNION ones. Example: only _modalitaSecondaria_all True,
                ' attach succeeded, _codListino "AL" selects
                ' SP_REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_ALL_LISTINI_UNION.
                If Me._modalitaSecondaria = True And (attachIncorso = True Or attachNow = True) Then
                    'inserisci risultato secondario
                    If Me._codListino = "AL" Then
                        .CommandText = "SP_REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_SECONDARY_ALL_LISTINI"
                    Else
                        .CommandText = "SP_REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_SECONDARY"
                    End If
                ElseIf Me._modalitaSecondaria_all = True And (attachIncorso = True Or attachNow = True) Then
                    'inserisci risultato secondario
                    If Me._codListino = "AL" Then
                        .CommandText = "SP_REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_ALL_LISTINI_UNION"
                    Else
                        .CommandText = "SP_REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_UNION"
                    End If

                Else
                    ' In every branch, _codListino equal to "AL" picks the ALL_LISTINI variant;
                    ' any other value picks the single-list procedure, and the value is also sent
                    ' as @codListino.
                    If Me._codListino = "AL" Then
                        'NB:questa sp distacca il campo aliquota al netto di altri filtri
                        .CommandText = "SP_REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_ALL_LISTINI"
                    Else
                        .CommandText = "SP_REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE"
                    End If

                End If

                .CommandType = CommandType.StoredProcedure
                ' Sizes follow the procedure's declared types. The company code is sent as
                ' VarChar(100), most filter codes as NChar(16), the workstation as NChar(10) and
                ' the price list as NChar(2).
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codazienda", ParameterDirection.Input, Me._azienda, SqlDbType.VarChar, 100)

                ' Both ends of the range come from the same fields ExecSpGiacenze uses, so the
                ' sales and stock reports share one date selection.
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@initdate", ParameterDirection.Input, Me._dataInizioVenditaArticoli, SqlDbType.SmallDateTime, 2)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@enddate", ParameterDirection.Input, Me._dataFineVenditaArticoli, SqlDbType.SmallDateTime, 2)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codSettore", ParameterDirection.Input, Me._codSettore, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codProdotto", ParameterDirection.Input, Me._codProdotto, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codPostazione", ParameterDirection.Input, Me._codPostazione, SqlDbType.NChar, 10)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codOperatore", ParameterDirection.Input, Me._codOperatore, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codAliquotaIva", ParameterDirection.Input, Me._codAliquotaIva, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codGruppo", ParameterDirection.Input, Me._codGruppo, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codCategoria", ParameterDirection.Input, Me._codCategoria, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codCliente", ParameterDirection.Input, Me._codCliente, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codFornitore", ParameterDirection.Input, Me._codFornitore, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codReparto", ParameterDirection.Input, Me._codReparto, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codTurno", ParameterDirection.Input, Me._codTurno, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codScontrino", ParameterDirection.Input, Me._codScontrino, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codListino", ParameterDirection.Input, Me._codListino, SqlDbType.NChar, 2)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codMarca", ParameterDirection.Input, Me._codMarca, SqlDbType.NChar, 16)
                .ExecuteNonQuery()
            End With

            ' Both mode flags are cleared only after a successful run, so the next report starts
            ' in primary mode; if the procedure throws, they stay set and the next call tries the
            ' secondary path again.
            Me._modalitaSecondaria = False
            Me._modalitaSecondaria_all = False
        Catch ex As Exception
            ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            pErrCode = -1
        Finally
            ' Undo only an attachment made by this call; an attachment that was already in place
            ' (attachIncorso) is left as it was.
            If attachNow = True Then
                Dim result As Boolean = ElriTor.GestioneDBSecondario.setAttachDetach(ElriTor.AppParameters.Postazione)
            End If
            ElriTor.OLD_FUNCTION.CheckConnection(Me._conn)
        End Try
    End Sub
    Private Sub ExecSpGiacenze(ByRef pErrCode As Short)
        Try
            If IsNothing(Me._conn) Then
                Me._conn = New SqlConnection
            End If
            Me._conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.LibPos)
            Me._conn.Open()
            Dim cmd1 As SqlCommand = Me._conn.CreateCommand
            With cmd1
                ' No timeout, as for the sales report.
                .CommandTimeout = 0
                .CommandText = "SP_REPORT_GIACENZE"
                .CommandType = CommandType.StoredProcedure
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codazienda", ParameterDirection.Input, Me._azienda, SqlDbType.VarChar, 100)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@initdate", ParameterDirection.Input, Me._dataInizioVenditaArticoli, SqlDbType.SmallDateTime, 2)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@enddate", ParameterDirection.Input, Me._dataFineVenditaArticoli, SqlDbType.SmallDateTime, 2)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codSettore", ParameterDirection.Input, Me._codSettore, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codProdotto", ParameterDirection.Input, Me._codProdotto, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codAliquotaIva", ParameterDirection.Input, Me._codAliquotaIva, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codGruppo", ParameterDirection.Input, Me._codGruppo, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codCategoria", ParameterDirection.Input, Me._codCategoria, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codFornitore", ParameterDirection.Input, Me._codFornitore, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codReparto", ParameterDirection.Input, Me._codReparto, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@modalita", ParameterDirection.Input, Me._modalitaGiacenza, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            pErrCode = -1
        Finally
            ElriTor.OLD_FUNCTION.CheckConnection(Me._conn)
        End Try
    End Sub

    'recupero dati per stampa ORDINE
    Private Sub ExecSpOrdine(ByRef pErrCode As Short)
        ' Parameters come from _datiDocumentoGenerico rather than the report filter fields; the
        ' company key here is NChar(3), not the VarChar(100) used by the report procedures.
        Try
            If IsNothing(Me._conn) Then
                Me._conn = New SqlConnection
            End If
            Me._conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.LibPos)
            Me._conn.Open()
            Dim cmd1 As SqlCommand = Me._conn.CreateCommand
            With cmd1
                ' The procedure name depends on TipoOrdine. For a type that OttieniProceduraOrdine
                ' does not list, the name is an empty string. SqlCommand refuses to execute an
                ' empty CommandText, so the method ends with pErrCode -1.
                .CommandText = Me.OttieniProceduraOrdine
                .CommandType = CommandType.StoredProcedure
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codiceOrdine", ParameterDirection.Input, Me._datiDocumentoGenerico.CodiceOrdine, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@keyaz", ParameterDirection.Input, Me._datiDocumentoGenerico.CodiceAzienda, SqlDbType.NChar, 3)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            pErrCode = -1
        Finally
            ElriTor.OLD_FUNCTION.CheckConnection(Me._conn)
        End Try
    End Sub
    'recupero nome sp da eseguire e richiamo in base al tipo documento
    Private Function OttieniProceduraOrdine() As String
        ' Maps each of the four listed order types to its own procedure; there is no Case Else, so
        ' any other TipoOrdine reaches the empty-string return below.
        Select Case Me._datiDocumentoGenerico.TipoOrdine
            Case ElriTor.Values.TypeOrdine.ORDINE
                Return "SP_REPORT_ORDINE"
            Case ElriTor.Values.TypeOrdine.ORDINE_IN_CARICO 'non ci saranno report
                Return "SP_REPORT_ORDINE_IN_RICEZIONE"
            Case ElriTor.Values.TypeOrdine.ORDINE_EVASO 'non ci saranno report
                Return "SP_REPORT_ORDINE_IN_EVASI"
            Case ElriTor.Values.TypeOrdine.ORDINE_DA_SALDARE
                Return "SP_REPORT_ORDINE_IN_DASALDARE" 'nn ci saranno report
        End Select

        Return ""
    End Function
    ''' <summary>
    ''' Prepares the U88 fax sheet for the order in _datiU88DATAFAX and spreads the total weight
    ''' returned by the procedure over seven single-digit fields, T01 to T07, with the last digit in
    ''' T07.
    ''' </summary>
    Private Sub ExecSpPreGetU88DataFax(ByRef pErrCode As Short)
        Try
            If IsNothing(Me._conn) Then
                Me._conn = New SqlConnection
            End If
            Me._conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.LibPos)
            Me._conn.Open()
            Dim cmd1 As SqlCommand = Me._conn.CreateCommand
            Dim parError, parpesoTot As SqlParameter

            Dim appoggio As String
            With cmd1
                .CommandText = "SP_PREGET_U88_DATAFAX"
                .CommandType = CommandType.StoredProcedure
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codOrdine", ParameterDirection.Input, Me._datiU88DATAFAX.codiceOrdine, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@keyaz", ParameterDirection.Input, Me._datiU88DATAFAX.codiceAzienda, SqlDbType.NChar, 3)
                ' The values 0 and "" passed for the output parameters are placeholders; only what
                ' the procedure writes back is read.
                parpesoTot = ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@pesoTot", ParameterDirection.Output, 0, SqlDbType.Float, 0)
                parError = ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@ERR_DESC", ParameterDirection.Output, "", SqlDbType.VarChar, 200)
                .ExecuteNonQuery()
                'adesso valorizzo la T del pesoTot
                appoggio = Math.Round((parpesoTot.Value * 1000), 0).ToString
                ' appoggio holds the weight times 1000, rounded to a whole number (Math.Round
                ' sends an exact .5 to the even neighbour). T04 to T07 are zeroed first so a short
                ' number still yields four digits. T01 to T03 get no such default and keep any
                ' earlier value.
                If Len(appoggio) > 0 Then
                    Me._datiU88DATAFAX.T04 = "0"
                    Me._datiU88DATAFAX.T05 = "0"
                    Me._datiU88DATAFAX.T06 = "0"
                    Me._datiU88DATAFAX.T07 = "0"
                End If
                ' Digits are taken right-aligned, and each length guard keeps Mid from starting
                ' before position 1. Example: pesoTot 12.345 gives "12345", so T03 to T07 become
                ' 1, 2, 3, 4, 5 and T01, T02 are untouched. Only the last seven digits are kept,
                ' so a weight of 10000 or more drops its leading digit.
                If Len(appoggio) > 6 Then
                    Me._datiU88DATAFAX.T01 = Mid(appoggio, Len(appoggio) - 6, 1)
                End If
                If Len(appoggio) > 5 Then
                    Me._datiU88DATAFAX.T02 = Mid(appoggio, Len(appoggio) - 5, 1)
                End If
                If Len(appoggio) > 4 Then
                    Me._datiU88DATAFAX.T03 = Mid(appoggio, Len(appoggio) - 4, 1)
                End If
                If Len(appoggio) > 3 Then
                    Me._datiU88DATAFAX.T04 = Mid(appoggio, Len(appoggio) - 3, 1)
                End If
                If Len(appoggio) > 2 Then
                    Me._datiU88DATAFAX.T05 = Mid(appoggio, Len(appoggio) - 2, 1)
                End If
                If Len(appoggio) > 1 Then
                    Me._datiU88DATAFAX.T06 = Mid(appoggio, Len(appoggio) - 1, 1)
                End If
                If Len(appoggio) > 0 Then
                    Me._datiU88DATAFAX.T07 = Mid(appoggio, Len(appoggio), 1)
                End If
            End With
            ' Reached only when nothing above threw, and only after the T fields are filled, so
            ' ParametersConfigure sees the new digits.
            Me.ParametersConfigure()
        Catch ex As Exception
            ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            pErrCode = -1
        Finally
            ElriTor.OLD_FUNCTION.CheckConnection(Me._conn)
        End Try
    End Sub
    ''' <summary>
    ''' Prepares the U88 licence sheet for the active account, operator and workstation, then
    ''' derives the net and total amounts from the procedure's two float outputs.
    ''' </summary>
    Private Sub ExecSpPreGetU88(ByRef pErrCode As Short)
        Try
            If IsNothing(Me._conn) Then
                Me._conn = New SqlConnection
            End If
            Me._conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.LibPos)
            Me._conn.Open()
            Dim cmd1 As SqlCommand = Me._conn.CreateCommand
            Dim parQTot, parImpTot As SqlParameter
            Dim dbAggio As Decimal
            Dim dbDazi As Decimal
            With cmd1
                ' No timeout, so a long account history is not cut off.
                .CommandTimeout = 0
                .CommandText = "SP_PREGET_U88_PATENTINO"
                .CommandType = CommandType.StoredProcedure
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@idconto", ParameterDirection.Input, Me._datiU88PATENTINO.contoAttivo, SqlDbType.BigInt, 0)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codOperatore", ParameterDirection.Input, Me._datiU88PATENTINO.codiceOperatore, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codPostazione", ParameterDirection.Input, Me._datiU88PATENTINO.codicePostazione, SqlDbType.NChar, 10)
                parQTot = ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@qTotKg", ParameterDirection.Output, 0, SqlDbType.Float, 0)
                parImpTot = ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@impTot", ParameterDirection.Output, 0, SqlDbType.Float, 0)
                .ExecuteNonQuery()
                ' The float outputs are stored as text via ToString, which formats them with the
                ' current culture.
                Me._datiU88PATENTINO.totaleQuantita = parQTot.Value.ToString
                Me._datiU88PATENTINO.totaleImportoLordo = parImpTot.Value.ToString
                dbAggio = 0
                ' Fee and duty are held as text; anything IsNumeric rejects counts as 0, so a bad
                ' entry changes the totals rather than raising an error.
                If IsNumeric(Me._datiU88PATENTINO.aggi) Then
                    dbAggio = CDec(Me._datiU88PATENTINO.aggi)
                End If
                ' importoNetto is the gross total plus the fee, and importoComplessivo adds the
                ' duties too. Example: @impTot 100, aggi "5", daziDoganali "2" give 105 and 107.
                Me._datiU88PATENTINO.importoNetto = parImpTot.Value + dbAggio
                dbDazi = 0
                If IsNumeric(Me._datiU88PATENTINO.daziDoganali) Then
                    dbDazi = CDec(Me._datiU88PATENTINO.daziDoganali)
                End If
                Me._datiU88PATENTINO.importoComplessivo = parImpTot.Value + dbAggio + dbDazi

                ' Called inside the With after all derived amounts are set, so the report
                ' parameters pick up the new totals; an exception above skips it.
                Me.ParametersConfigure()
            End With
        Catch ex As Exception
            ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            pErrCode = -1
        Finally
            ElriTor.OLD_FUNCTION.CheckConnection(Me._conn)
        End Try
    End Sub
    ''' <summary>
    ''' Prepares the simplified deferred-invoice print for one company, customer and search date
    ''' range taken from _datiFATTUREDIFFERITESEMPLIFICATE.
    ''' </summary>
    Private Sub ExecSpPreGetFatturaSemplificata(ByRef pErrCode As Short)
        Try
            If IsNothing(Me._conn) Then
                Me._conn = New SqlConnection
            End If
            Me._conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.LibPos)
            Me._conn.Open()
            Dim cmd1 As SqlCommand = Me._conn.CreateCommand
            With cmd1
                .CommandText = "SP_PRE_GET_STAMPA_FATTURA_DIFFERITA_SEMPLIFICATA"
                .CommandType = CommandType.StoredProcedure
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codazienda", ParameterDirection.Input, Me._datiFATTUREDIFFERITESEMPLIFICATE.codiceAzienda, SqlDbType.NChar, 3)
                ' The search range is passed as given; a start after the end is not checked here
                ' and is left to the procedure.
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@dataInizioRicerca", ParameterDirection.Input, Me._datiFATTUREDIFFERITESEMPLIFICATE.dataInizioRicerca, SqlDbType.SmallDateTime, 0)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@dataFineRicerca", ParameterDirection.Input, Me._datiFATTUREDIFFERITESEMPLIFICATE.dataFineRicerca, SqlDbType.SmallDateTime, 0)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codcliente", ParameterDirection.Input, Me._datiFATTUREDIFFERITESEMPLIFICATE.CodiceCliente, SqlDbType.NChar, 16)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            pErrCode = -1
        Finally
            ElriTor.OLD_FUNCTION.CheckConnection(Me._conn)
        End Try
    End Sub
    ''' <summary>
    ''' Detailed counterpart of the simplified invoice method: same four parameters with the same
    ''' types, read from _datiFATTUREDIFFERITEDETTAGLIATE and sent to its own procedure, so the two
    ''' parameter lists should be changed together.
    ''' </summary>
    Private Sub ExecSpPreGetFatturaDettagliata(ByRef pErrCode As Short)
        Try
            If IsNothing(Me._conn) Then
                Me._conn = New SqlConnection
            End If
            Me._conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.LibPos)
            Me._conn.Open()
            Dim cmd1 As SqlCommand = Me._conn.CreateCommand
            With cmd1
                .CommandText = "SP_PRE_GET_STAMPA_FATTURA_DIFFERITA_DETTAGLIATA"
                .CommandType = CommandType.StoredProcedure
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codazienda", ParameterDirection.Input, Me._datiFATTUREDIFFERITEDETTAGLIATE.codiceAzienda, SqlDbType.NChar, 3)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@dataInizioRicerca", ParameterDirection.Input, Me._datiFATTUREDIFFERITEDETTAGLIATE.dataInizioRicerca, SqlDbType.SmallDateTime, 0)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@dataFineRicerca", ParameterDirection.Input, Me._datiFATTUREDIFFERITEDETTAGLIATE.dataFineRicerca, SqlDbType.SmallDateTime, 0)
                ElriTor.OLD_FUNCTION.AddParameter(cmd1, "@codcliente", ParameterDirection.Input, Me._datiFATTUREDIFFERITEDETTAGLIATE.CodiceCliente, SqlDbType.NChar, 16)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            pErrCode = -1
        Finally
            ElriTor.OLD_FUNCTION.CheckConnection(Me._conn)
        End Try
    End Sub
End Class
