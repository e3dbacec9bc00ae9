' Lets a user control remove the article lines of the selected order, refresh its grids, build the
' print data for that order and export the order's rows to an Excel sheet, while forwarding
' several button clicks to its host as events. Nearly every method finds the current order through
' _rowOrdini, an index into the ORDINI table of the shared DataSet _ds, so that index must point
' at a valid row first; only some methods check it against -1. Database work runs a stored
' procedure on the shared _conn or on a local connection, then hands that connection to
' CheckConnection. Errors are traced through GestioneErrori and reported by a ByRef errCode, a
' return code or a message box, depending on the method.
Option Strict Off
Option Explicit On
Imports ElriTor


Partial Public Class OrdiniCompilazione
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Returns 1 when there is nothing to delete or the delete succeeded, 2 when the user declines
    ''' the question, and 0 when the stored procedure reports an error. An exception keeps whatever
    ''' ret held at that moment, so it is 0 only if it happens before a branch assigns ret.
    ''' </summary>
    Public Function EliminaArticoliOrdine() As Integer

        Dim ret As Integer = 0
        Dim errCode As Short

        Try

            errCode = NESSUN_ERRORE

            Dim codiceOrdine As String = _ds.Tables("ORDINI").Rows(_rowOrdini)("CODORDINE")

            ' Reloads the last-articles data for this order first, so the GRIGLIAULTIMIARTICOLI
            ' table checked below matches the current order and not a previous one.
            LoadArticoliInseritiByCodOrdine(codiceOrdine, _gridUltimiArticoli, "ORDINI", _ds, _rowOrdini, _TablesAlreadyAdded, _isProvByOrdineAutomatico, _codeVoceCliente)

            If _ds.Tables.Contains(GRIGLIAULTIMIARTICOLI) Then

                Dim dr() As DataRow
                ' Only rows of this order whose BTNVEDI marker is '+' or '-' count as deletable.
                ' For example, if the order has three rows and one has '+', dr.Length is 1 and the
                ' user is asked to confirm.
                dr = _ds.Tables(GRIGLIAULTIMIARTICOLI).Select("CODICEORDINE = '" & codiceOrdine & "' AND (BTNVEDI = '+' OR BTNVEDI = '-')")

                If dr.Length > 0 Then

                    ' Exit Try jumps straight to the Return with ret = 2, so neither the database
                    ' nor the grid is touched.
                    If VisualizzazioneMessaggi.MSG_QUESTION(AVVISO_ORDINE_AUTOMATICO) = False Then
                        ret = 2
                        Exit Try
                    End If

                    ' errCode was set to NESSUN_ERRORE above because the called method changes it
                    ' only on failure, setting it to -1.
                    EliminaVociDiUnOrdine(errCode, codiceOrdine)

                    If errCode = NESSUN_ERRORE Then
                        ret = 1
                    Else
                        ret = 0
                    End If

                    ' The rows are removed from the last-articles grid after the database call
                    ' whatever errCode holds, so this step also runs when ret is 0.
                    DeleteArticoliFromUltimiArticoliByCodOrdine(codiceOrdine, _gridUltimiArticoli, "ORDINI", _ds, _rowUltArtIns, _countRigheArticoliEliminati, _TablesAlreadyAdded, _isProvByOrdineAutomatico, _codeVoceCliente)

                Else
                    ret = 1
                End If

            Else

                ret = 1

            End If

        Catch ex As Exception
            Dim msgErr As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
        End Try

        'non ci sono righe da eliminare, o ho eliminato tutte le righe, o ho deciso di non eliminare nulla
        Return ret
    End Function

    ''' <summary>
    ''' Runs SP_ELIMINA_VOCI_DI_UN_ORDINE for the given order, passing the operator code and the
    ''' upper-cased company key. It reuses _conn and creates it only when it is Nothing. The
    ''' connection string is assigned on every call, which ADO.NET allows only while the connection
    ''' is closed.
    ''' </summary>
    Private Sub EliminaVociDiUnOrdine(ByRef errCode As Short, ByVal codiceOrdine As String)

        Dim command As SqlClient.SqlCommand = Nothing

        Try

            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If

            'Serve per verificare che ci sia una connessione
            _conn.ConnectionString = GestioneDB.getStringConnection()
            _conn.Open()
            command = _conn.CreateCommand

            With command

                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_ELIMINA_VOCI_DI_UN_ORDINE"

                'parameters set
                AddParameter(command, "@CODORDINE", ParameterDirection.Input, codiceOrdine, SqlDbType.NChar, 16)
                ' The operator code and the company key are sent along with the order code. The
                ' key is upper-cased and sized to 3 characters, and both codes to 16.
                AddParameter(command, "@codiceOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)
                AddParameter(command, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

                .ExecuteNonQuery()

            End With

        Catch ex As Exception

            Dim msgErr As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)

            VisualizzazioneMessaggi.MSG_ERR(msgErr)

            ' This is the only place errCode changes. On success it keeps the caller's value, so
            ' callers must set it beforehand.
            errCode = -1
        Finally

            ' Being in Finally, CheckConnection gets the shared connection after both success and
            ' failure.
            CheckConnection(_conn)

        End Try
    End Sub

    Public Sub CallPopolaGridIntestazioneOrdini()
        Try

            ' Errors here are only traced. The caller gets no message and no error code.
            PopolaGridFromDataTable("ORDINI", _gridIntestazioni, _ds, _TablesAlreadyAdded)

        Catch ex As Exception
            Dim msgErr As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
        End Try
    End Sub

    Public Sub CallLoadArticoliInseritiByCodOrdine(ByRef errCode As Short)
        Try

            ' Uses the _TablesAlreadyAddedGridUltimiArticoli flag, not the _TablesAlreadyAdded
            ' flag that EliminaArticoliOrdine passes to the same loader. An invalid _rowOrdini
            ' throws here and ends up as errCode = -1.
            LoadArticoliInseritiByCodOrdine(_ds.Tables("ORDINI").Rows(_rowOrdini)("CODORDINE").ToString, _gridUltimiArticoli, "ORDINI", _ds, _rowOrdini, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico, _codeVoceCliente)

        Catch ex As Exception
            Dim msgErr As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        End Try
    End Sub

    Public Sub CallVisualizzaArticoliNellaGriglia(ByRef errCode As Short)
        Try

            ' Loads the last-articles grid without an order code. The other arguments are the same
            ' fields used by the order-specific loader above.
            LoadGridUltimiArticoli(_gridUltimiArticoli, "ORDINI", _ds, _codeVoceCliente, _TablesAlreadyAddedGridUltimiArticoli, _isProvByOrdineAutomatico)

        Catch ex As Exception
            Dim msgErr As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        End Try
    End Sub

    Private Sub CheckIsFornitoreInterno(ByRef errCode As Short)

        Try

            ' With no order selected, _isFornitoreInterno keeps its previous value and the unit
            ' combo is left as it was.
            If _rowOrdini <> -1 Then

                Dim codOrdine As String = _ds.Tables("ORDINI").Rows(_rowOrdini)("CODORDINE")

                _isFornitoreInterno = Funzioni.CheckIsFornitoreInternoByCodOrdine(codOrdine, errCode)

                ' The combo state is applied whatever errCode the lookup returned. A failed lookup
                ' can therefore still lock or unlock the combo, depending on the value it
                ' returned.
                ChangeIsFornitoreInterno(errCode)

            End If

        Catch ex As Exception
            Dim msgErr As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        End Try

    End Sub

    Private Sub ChangeIsFornitoreInterno(ByRef errCode As Short)
        Try

            ' An internal supplier locks the unit combo and paints it white. The other branch only
            ' re-enables it and does not reset the colour.
            If _isFornitoreInterno Then
                _cmbUnita.Enabled = False
                _cmbUnita.BackColor = Color.White
            Else
                _cmbUnita.Enabled = True
            End If

        Catch ex As Exception
            Dim msgErr As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        End Try
    End Sub

    Public ReadOnly Property DatiOrdineCompilazione() As Values.DatiReportDocumentoGenerico
        Get
            ' Each read of the property builds a new object and, when an order is selected,
            ' queries the database again. Before initialisation has completed, it returns this
            ' object with its default values.
            DatiOrdineCompilazione = New Values.DatiReportDocumentoGenerico

            Try
                If _VG_inizializzazioneAvvenuta = False Then
                    Exit Property
                End If

                Dim codiceOrdine As String = ""
                Dim numeroOrdine As String = ""
                Dim command As SqlClient.SqlCommand = Nothing
                Dim dataReader As SqlClient.SqlDataReader

                'dati studio
                DatiOrdineCompilazione.AziendaR1 = AppParameters.Proprietario
                DatiOrdineCompilazione.AziendaR2 = AppParameters.ProprietarioIndirizzo
                ' City and province are joined with no space before the parenthesis. For example,
                ' CAP "00100", city "Roma" and province "RM" give "00100 Roma(RM)", while the
                ' supplier lines below add a space.
                DatiOrdineCompilazione.AziendaR3 = AppParameters.ProprietarioCAP + " " + AppParameters.ProprietarioCitta + "(" + AppParameters.ProprietarioProvincia + ")"
                DatiOrdineCompilazione.AziendaR4 = ""

                'fisso destinatario e intestatario fittizio, per riempirlo dalle opzioni
                DatiOrdineCompilazione.DestinatarioR1 = ""
                DatiOrdineCompilazione.DestinatarioR2 = ""
                DatiOrdineCompilazione.DestinatarioR3 = ""
                DatiOrdineCompilazione.DestinatarioR4 = ""

                DatiOrdineCompilazione.IntestatarioR1 = ""
                DatiOrdineCompilazione.IntestatarioR2 = ""
                DatiOrdineCompilazione.IntestatarioR3 = ""
                DatiOrdineCompilazione.IntestatarioR4 = ""

                'mi prendo la partita iva solo dalle opzioni
                DatiOrdineCompilazione.PartitaIva = ""
                DatiOrdineCompilazione.CodiceFiscale = ""

                ' With no order selected, codiceOrdine and numeroOrdine stay empty and every
                ' supplier field keeps the empty text set above.
                If _rowOrdini <> -1 Then
                    codiceOrdine = _ds.Tables("ORDINI").Rows(_rowOrdini)("CODORDINE").ToString
                    numeroOrdine = _ds.Tables("ORDINI").Rows(_rowOrdini)("NUMEROORDINE").ToString

                    If IsNothing(_conn) Then
                        _conn = New SqlClient.SqlConnection
                    End If

                    _conn.ConnectionString = GestioneDB.getStringConnection()
                    _conn.Open()

                    command = _conn.CreateCommand

                    With command
                        .CommandText = "SP_SELECT_FORNITORI_BYCODORDINE"

                        .CommandType = CommandType.StoredProcedure
                        AddParameter(command, "@CODORDINE", ParameterDirection.Input, codiceOrdine, SqlDbType.NChar, 16)
                        dataReader = .ExecuteReader()
                    End With

                    With dataReader

                        ' If the procedure returns several rows, each one overwrites the fields,
                        ' so the last row wins. If it returns none, the fields stay empty.
                        ' Recipient and holder receive the same supplier data.
                        Do While .Read

                            DatiOrdineCompilazione.DestinatarioR1 = dataReader("DENOMINAZIONE").ToString
                            DatiOrdineCompilazione.DestinatarioR2 = dataReader("INDIRIZZO").ToString         'campo a carattere libero
                            ' For example, CAP "20100", COMUNE "Milano" and PROVINCIA "MI" give
                            ' "20100 Milano (MI)".
                            DatiOrdineCompilazione.DestinatarioR3 = dataReader("CAP") & " " & dataReader("COMUNE") & " (" & dataReader("PROVINCIA") & ")"
                            DatiOrdineCompilazione.DestinatarioR4 = dataReader("MAIL").ToString               'campo a carattere libero
                            DatiOrdineCompilazione.PartitaIva = dataReader("PIVA").ToString
                            DatiOrdineCompilazione.CodiceFiscale = dataReader("CFISC").ToString

                            DatiOrdineCompilazione.IntestatarioR1 = dataReader("DENOMINAZIONE").ToString
                            DatiOrdineCompilazione.IntestatarioR2 = dataReader("INDIRIZZO").ToString        'campo a carattere libero
                            DatiOrdineCompilazione.IntestatarioR3 = dataReader("CAP") & " " & dataReader("COMUNE") & " (" & dataReader("PROVINCIA") & ")"
                            DatiOrdineCompilazione.IntestatarioR4 = dataReader("MAIL").ToString

                        Loop

                        ' The reader is closed before CheckConnection gets the connection. On an
                        ' exception the Catch below deals only with the connection.
                        .Close()

                    End With

                    ' This path has no Finally, so after a failure it is the Catch that passes the
                    ' connection to CheckConnection, and only if it is still open.
                    CheckConnection(_conn)

                End If

                'Intestazione documento
                DatiOrdineCompilazione.CodiceOrdine = codiceOrdine

                'ormai settato ad uno --> lascio cosi com'è
                DatiOrdineCompilazione.CodiceAzienda = AppParameters.Azienda.ToUpper
                DatiOrdineCompilazione.CodiceCliente = ""
                DatiOrdineCompilazione.Agente = ""

                DatiOrdineCompilazione.TipoDocumento = "ORDINE"
                DatiOrdineCompilazione.NumeroDocumento = numeroOrdine
                ' The document date is the moment the property is read, formatted by
                ' DateTime.ToString in the current culture, not a date stored with the order.
                DatiOrdineCompilazione.DataDocumento = DateTime.Now.ToString


                'freddo sul totale ordine - porto il dato di righe
                DatiOrdineCompilazione.DescrizionePagamento = _txtTipoPagamentoOrdine.Text
                DatiOrdineCompilazione.BancaAppoggio = ""
                DatiOrdineCompilazione.Deposito = ""
                ' Totals are copied as the text shown in the form's boxes and are not recomputed.
                ' Goods total and net goods total are both the taxable total.
                DatiOrdineCompilazione.TotaleMerce = _txtTotaleImponibile.Text
                DatiOrdineCompilazione.ScontoSuTotale = ""
                DatiOrdineCompilazione.ScontoSuCliente = ""
                DatiOrdineCompilazione.TotaleNettoMerce = _txtTotaleImponibile.Text 'totale ordine
                DatiOrdineCompilazione.Trasporto = ""
                DatiOrdineCompilazione.Imballo = ""
                DatiOrdineCompilazione.SpeseBancarie = ""
                DatiOrdineCompilazione.NumeroSpedizione = ""

                'TAB Dettagli Riepilogo Documento
                DatiOrdineCompilazione.DescrizioneIvaR1 = "IVA ESENTE"
                DatiOrdineCompilazione.DescrizioneIvaR2 = "IVA 4%"
                DatiOrdineCompilazione.DescrizioneIvaR3 = "IVA 10%"
                DatiOrdineCompilazione.DescrizioneIvaR4 = IIf(_IVAVENTI, "IVA 21%", "IVA 22%")
                DatiOrdineCompilazione.DescrizioneIvaR5 = ""

                DatiOrdineCompilazione.ImponibileIvaR1 = _txtImponibileEsente.Text
                DatiOrdineCompilazione.ImponibileIvaR2 = _txtImponibileQuattro.Text
                DatiOrdineCompilazione.ImponibileIvaR3 = _txtImponibileDieci.Text
                DatiOrdineCompilazione.ImponibileIvaR4 = _txtImponibileVenti.Text
                DatiOrdineCompilazione.ImponibileIvaR5 = ""

                ' Rates are fixed strings with a comma as the decimal separator, matching how the
                ' amounts appear in the text boxes.
                DatiOrdineCompilazione.AliquotaIvaR1 = "0,00"
                DatiOrdineCompilazione.AliquotaIvaR2 = "4,00"
                DatiOrdineCompilazione.AliquotaIvaR3 = "10,00"
                DatiOrdineCompilazione.AliquotaIvaR4 = IIf(_IVAVENTI, "21,00", "22,00")
                DatiOrdineCompilazione.AliquotaIvaR5 = ""

                DatiOrdineCompilazione.ImportoIvaR1 = _txtIvaEsente.Text
                DatiOrdineCompilazione.ImportoIvaR2 = _txtIvaQuattro.Text
                DatiOrdineCompilazione.ImportoIvaR3 = _txtIvaDieci.Text
                DatiOrdineCompilazione.ImportoIvaR4 = _txtIvaVenti.Text
                DatiOrdineCompilazione.ImportoIvaR5 = ""

                DatiOrdineCompilazione.TotaleImponibile = _txtTotaleImponibile.Text
                DatiOrdineCompilazione.TotaleIva = _txtTotaleIva.Text

                'tab Oneri accessori
                DatiOrdineCompilazione.SpeseArticolo15 = ""
                DatiOrdineCompilazione.SpeseBolli = ""
                DatiOrdineCompilazione.TotaleDocumento = _txtTotaleLordoOrdine.Text

                'tab Pagamento
                DatiOrdineCompilazione.AbbuonoAnticipo = ""
                DatiOrdineCompilazione.TotaleDaPagare = _txtTotaleLordoOrdine.Text
                DatiOrdineCompilazione.ScadenzeEffetti = ""

                'tab Dati spedizione
                DatiOrdineCompilazione.Vettori = ""
                DatiOrdineCompilazione.DataRitiroMerce = ""
                DatiOrdineCompilazione.OraRitiro = ""
                DatiOrdineCompilazione.Porto = ""
                DatiOrdineCompilazione.AspettoEsterioreDeiBeni = ""
                DatiOrdineCompilazione.DataInizioTrasporto = ""
                DatiOrdineCompilazione.OraInizio = ""
                DatiOrdineCompilazione.TrasportoACura = ""
                DatiOrdineCompilazione.CausaleDelTrasporto = ""
                DatiOrdineCompilazione.NumeroColli = ""
                DatiOrdineCompilazione.Peso = ""

                'campi aggiunti
                DatiOrdineCompilazione.TipoOrdine = Values.TypeOrdine.Normale

                'NOTE
                'manca data inizio trasporto
                'la data ritiro non so cosa sia

            Catch ex As Exception
                ' After an error the message is shown and the caller still gets the object, filled
                ' only up to the failing step.
                If Not IsNothing(_conn) AndAlso _conn.State = ConnectionState.Open Then
                    CheckConnection(_conn)
                End If
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
            End Try

        End Get
    End Property

    Private Sub onClickBnStampaHandles( _
             ByVal sender As System.Object, ByVal e As System.EventArgs) _
                         Handles _bnStampaReport.Click
        Try
            ' RaiseEvent runs the handlers synchronously, so an exception thrown by a handler is
            ' caught and shown here.
            RaiseEvent onClickBnStampa(Me, e)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    'CHIAMATELE DA FUORI
    Public Function CreateFileXlsxOrdByCodOrdine() As Short

        ' Returns 1 when the sheet is saved, and 2 when it stops after a message: no order
        ' selected, a procedure message, or no rows. An exception leaves the initial 0.
        Dim message As String = ""
        Dim errCode As Short = 0

        Dim rows() As DataRow

        Try
            If _rowOrdini > -1 Then

                ' An empty message means the procedure answered "OK!". Any other text is shown to
                ' the user and the export stops with 2.
                RecuperaDatiFileXlsx(message)

                Select Case message

                    ' An empty case is deliberate, so that success simply continues past the
                    ' Select.
                    Case ""

                    Case Else
                        VisualizzazioneMessaggi.MSG_ERR(message)
                        errCode = 2
                        Return errCode
                End Select

                ' Select() with no filter takes every row that RecuperaDatiFileXlsx has just
                ' loaded for this order.
                rows = _ds.Tables(RIGHEORDINEXLSX).Select()

                If rows.Length > 0 Then
                    'DICHIARO LE VARIABILI
                    Dim objExcel As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.ApplicationClass
                    Dim objWorkBook As Microsoft.Office.Interop.Excel.Workbook
                    Dim objWorkSheet As Microsoft.Office.Interop.Excel.Worksheet

                    Dim percorso, nomefile, estensione As String
                    Dim nFile As Integer
                    Dim r As DataRow

                    ' Workbooks.Add opens a new workbook in the hidden Excel instance, and
                    ' ActiveSheet is its first sheet.
                    objWorkBook = objExcel.Workbooks.Add
                    objWorkSheet = objWorkBook.ActiveSheet

                    ' The file name is built by plain concatenation, so the configured path must
                    ' end with a directory separator.
                    percorso = AppParameters.PercorsoLogista
                    nomefile = AppParameters.NomeFileLogista
                    estensione = ".xls"

                    'CREO IL FOGLIO EXCELL
                    '----------------------------------------------------------------
                    With objWorkSheet
                        ' Excel cells are 1-based. Row 1 holds the two column headings, which are
                        ' shaded and bolded.
                        .Cells(1, 1) = "AAMS"
                        .Cells(1, 2) = "Quantita"
                        .Range(.Cells(1, 1), .Cells(1, 2)).Interior.ColorIndex = 35
                        .Range(.Cells(1, 1), .Cells(1, 2)).Font.Bold = True
                    End With

                    ' Data begins under the heading. For example, three rows are written to sheet
                    ' rows 2, 3 and 4.
                    Dim numRecord As Integer = 2

                    For Each r In rows

                        ' Values are written as strings, so Excel receives the text form of the
                        ' quantity.
                        objWorkSheet.Cells(numRecord, 1) = r("CODARTFOR").ToString
                        objWorkSheet.Cells(numRecord, 2) = r("QTAKG").ToString

                        numRecord = numRecord + 1

                    Next r


                    If Not System.IO.Directory.Exists(percorso) Then
                        System.IO.Directory.CreateDirectory(percorso)
                    End If

                    ' For example, if name1.xls and name2.xls already exist, the loop stops at 3
                    ' and saves name3.xls, so earlier exports are never overwritten.
                    nFile = 1
                    'verifico se esiste il file, 
                    Do While System.IO.File.Exists(percorso & nomefile & nFile.ToString() & estensione)
                        'se esiste aumento il progressivo del file sino a quando non ne trovo uno che non esiste
                        nFile = nFile + 1
                    Loop

                    ' xlWorkbookNormal is the workbook format that goes with the .xls extension
                    ' chosen above.
                    objWorkBook.SaveAs(percorso & nomefile & nFile.ToString() & estensione, Microsoft.Office.Interop.Excel.XlFileFormat.xlWorkbookNormal)

                    objExcel.Quit()

                    errCode = 1
                Else
                    ' The procedure returned no rows, so nothing is created and the code is 2.
                    VisualizzazioneMessaggi.MSG_INFO(_DG("08050526"))
                    errCode = 2
                End If


            Else
                VisualizzazioneMessaggi.MSG_INFO(_DG("08050528"))
                errCode = 2
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

        Return errCode

    End Function

    ''' <summary>
    ''' Fills RIGHEORDINEXLSX with the selected order's export rows through
    ''' SP_SELECT_ORDINE_LOGISTA_BY_CODORDINE, using its own connection. Any procedure message other
    ''' than "OK!" is returned through the ByRef argument, and the caller treats it as an error.
    ''' </summary>
    Private Sub RecuperaDatiFileXlsx(ByRef errCode As String)

        Dim conn As SqlClient.SqlConnection = Nothing
        Dim command As SqlClient.SqlCommand = Nothing
        Dim codice_ordine As String

        Try
            codice_ordine = _ds.Tables("ORDINI").Rows(_rowOrdini)("CODORDINE").ToString

            If IsNothing(conn) Then
                conn = New SqlClient.SqlConnection
            End If

            conn.ConnectionString = GestioneDB.getStringConnection()
            conn.Open()

            command = conn.CreateCommand

            With command

                .CommandText = "SP_SELECT_ORDINE_LOGISTA_BY_CODORDINE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(command, "@codOrdine", ParameterDirection.Input, codice_ordine, SqlDbType.NChar, 16)
                AddParameter(command, "@keyaz", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)
                ' The procedure writes its outcome to this 200-character output parameter, with
                ' "OK!" meaning success.
                AddParameter(command, "@ERR_DESC", ParameterDirection.Output, "", SqlDbType.VarChar, 200)
            End With 'command

            _da = New SqlClient.SqlDataAdapter(command)

            If _ds.Tables.Contains(RIGHEORDINEXLSX) Then
                ' DataAdapter.Fill appends rows to an existing table, so without this Clear each
                ' export would also include the rows of earlier ones.
                _ds.Tables(RIGHEORDINEXLSX).Clear()
            End If

            _da.Fill(_ds, RIGHEORDINEXLSX)

            ' The output value can be read only after Fill has consumed and closed its reader,
            ' which is why the check follows the Fill.
            If command.Parameters("@ERR_DESC").Value.ToString <> "OK!" Then
                errCode = command.Parameters("@ERR_DESC").Value.ToString
            End If

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        Finally

            ' CheckConnection runs after both success and failure because it sits in Finally.
            CheckConnection(conn)

        End Try

    End Sub

    Public Function RecuperaCodiceOrdinePerXls(ByRef errCode As String) As String

        Dim codiceOrdine As String = ""
        Try
            ' With no order selected, the method returns an empty string and leaves errCode
            ' untouched.
            If _rowOrdini > -1 Then
                codiceOrdine = _ds.Tables("ORDINI").Rows(_rowOrdini)("CODORDINE").ToString
            End If

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        End Try

        Return codiceOrdine
    End Function

    Private Sub onClickBnU88DataFaxHandles( _
            ByVal sender As System.Object, ByVal e As System.EventArgs) _
                        Handles _bnU88DataFax.Click

        Try
            ' The event carries the date chosen in _dtpDataRicezione and the urgency flag kept by
            ' the checkbox handler below.
            Dim data As Date = _dtpDataRicezione.Value
            RaiseEvent onClickBnU88DataFax(Me, e, data, _urgente)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub


    Private Sub _bnStampaReportTabacchi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnStampaReportTabacchi.Click
        Try

            ' The click is forwarded with the control as sender. Exceptions from handlers are
            ' shown as an error message.
            RaiseEvent onClickBnReportTabacchi(Me, e)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub _chk_urgente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chk_urgente.CheckedChanged

        Try
            ' _urgente mirrors the checkbox and is the value passed with onClickBnU88DataFax.
            If _chk_urgente.Checked = True Then
                _urgente = True
            Else
                _urgente = False
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub

    Private Sub _bn_valori_bollati_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_valori_bollati.Click
        Try
            ' The event carries the date from _dtpDataCreazione as read at the moment of the
            ' click.
            RaiseEvent onClickBnReportValoriBollati(Me, e, _dtpDataCreazione.Value)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

End Class ' OrdiniCompilazione
