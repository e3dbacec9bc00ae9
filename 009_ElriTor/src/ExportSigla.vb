' Exports fiscal closings, read through a SQL Server stored procedure, into two fixed-width text
' files in a timestamped folder under the application's EXPORT path: XMOVCO.TXT holds accounting
' movements and XMOVIV.TXT holds VAT movements. MakeExport drives the run. For each record it
' fills the shared _chiusuraFiscale structure and derives the totals, then calls scriviGruppoCassa
' and scriviGiroconti. Those two read the structure and pass its fields to buildRowForMOVCO and
' buildRowForMOVIV, which format amounts through ConvertiEuroInLire and FormattaNumero and pad
' codes with AddInitZero. Failures travel back through a ByRef Int16 code that starts at 0 and is
' only ever set to -1. MakeExport marks records as exported and updates the protocol only when
' that code is still 0 after the last record.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text

Public Class ExportSigla
    Private Const NOME_CLASSE As String = "ExportSigla"
    ''' <summary>
    ''' Value of the shared error code when nothing has failed. The row builders only ever change
    ''' that code to -1, so the code is compared against this value after every write.
    ''' </summary>
    Private Const NESSUN_ERRORE As Integer = 0
    ''' <summary>
    ''' Created on the first call and kept for later calls. Its connection string is reassigned on
    ''' every run of MakeExport.
    ''' </summary>
    Private _conn As System.Data.SqlClient.SqlConnection

    'Dichiarazione Struttura dati
    Private Structure ChiusuraFiscale
        ''' <summary>
        ''' Every amount is kept as the string CStr produced from the database value. The totals are
        ''' parsed back with Decimal.Parse when needed, so all values go through the current
        ''' culture's number format in both directions.
        ''' </summary>
        Dim codOperatore As String
        Dim codPostazione As String
        Dim dataChiusuraFiscale As DateTime
        Dim numeroUltimoScontrino As String
        Dim impAlZero As String
        Dim ivaAlZero As String
        Dim lordoAlZero As String
        Dim impAlQuattro As String
        Dim ivaAlQuattro As String
        Dim lordoAlQuattro As String
        Dim impAlDieci As String
        Dim ivaAlDieci As String
        Dim lordoAlDieci As String
        Dim impAlVenti As String
        Dim ivaAlVenti As String
        Dim lordoAlVenti As String
        Dim totaleLordi As String
        Dim totaleImposteIva As String
        Dim totaleNetto As String
        Dim lordoAssegni As String
        Dim lordoCartePos As String
        Dim lordoTicket As String
        Dim lordoACB As String
        Dim numeroProtocollo As String
    End Structure

    ' Variabili Private della Classe
    Private _chiusuraFiscale As ChiusuraFiscale

    '--------------------------------------------------------------------------------------
    ' Funzione che legge le chiusure fiscali e scrive i file di esportazione
    '--------------------------------------------------------------------------------------
    Public Function MakeExport() As Integer
        ' Returns the row count reported by SP_UPDATE_SIGLA_SET_EXPORT when every row was built
        ' without error. Returns the accumulated error code when a builder failed, and -1 when an
        ' exception reaches the Catch. A successful run can therefore also return 0 if the update
        ' matched no rows.
        Dim cmdMyCommand As SqlCommand = Nothing
        ' Shared error code passed ByRef to every writer and builder. It is Int16 to match their
        ' parameter type. It is never reset inside the loop, so a failure on any one record keeps
        ' the final updates from running for the whole batch.
        Dim rowParsed As Int16
        Dim returnValue As Integer
        Dim dataExportation As DateTime
        ' Row counter within a registration. The writers advance it ByRef, and the loop resets it
        ' before each writer.
        Dim rowCounterMOVCO As Integer
        ' Registration number written into field NUMERO of both files. Each record consumes two
        ' consecutive values.
        Dim numberRegistration As Integer
        Dim directoryMOVCO As DirectoryInfo = Nothing
        Dim fileMOVCO As StreamWriter = Nothing
        Dim directoryMOVIV As DirectoryInfo = Nothing
        Dim fileMOVIV As StreamWriter = Nothing

        returnValue = NESSUN_ERRORE
        rowParsed = 0

        Try
            'Apro la connessione
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            ' After the connection opens, the export folder name is built from day, month, year,
            ' hour and minute, joined with no padding or separators, so its length varies. Both
            ' CreateDirectory calls compute the same name, and CreateDirectory returns an existing
            ' folder instead of failing. Both StreamWriters open in append mode, so a second run
            ' within the same minute adds lines to the files already there.
            _conn.Open()
            'Creo la directory con la data di oggi
            directoryMOVCO = Directory.CreateDirectory(AppParameters.Path & "\EXPORT\" & DateTime.Today.Day.ToString() + "" + DateTime.Today.Month.ToString() + "" + DateTime.Today.Year.ToString() + "" + DateTime.Now.Hour.ToString() + "" + DateTime.Now.Minute.ToString())
            'Creo un stream di output per aprire il file in scrittura (MOVCO)
            fileMOVCO = New StreamWriter(AppParameters.Path & "\EXPORT\" & directoryMOVCO.Name & "\XMOVCO.TXT", True)
            'Creo la directory con la data di oggi
            directoryMOVIV = Directory.CreateDirectory(AppParameters.Path & "\EXPORT\" & DateTime.Today.Day.ToString() + "" + DateTime.Today.Month.ToString() + "" + DateTime.Today.Year.ToString() + "" + DateTime.Now.Hour.ToString() + "" + DateTime.Now.Minute.ToString())
            'Creo un stream di output per aprire il file in scrittura (MOVIV)
            fileMOVIV = New StreamWriter(AppParameters.Path & "\EXPORT\" & directoryMOVIV.Name & "\XMOVIV.TXT", True)

            ' One command object serves the SELECT and both later updates. The procedures take no
            ' parameters, so Parameters is cleared each time only to leave nothing behind.
            cmdMyCommand = _conn.CreateCommand()
            With cmdMyCommand
                .Parameters.Clear()
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_SELECT_SIGLA_FOR_EXPORT"
            End With
            Dim readerDatiExport As SqlDataReader
            'parso tutto
            readerDatiExport = cmdMyCommand.ExecuteReader()
            ' Numbering starts at 1 and advances twice per record. Record k gets 2k-1 for its cash
            ' group and 2k for its giroconti, so the third record uses 5 and 6.
            numberRegistration = 1
            rowCounterMOVCO = 0
            ' Captured once, so every row of the run carries the same date in the YUAG fields,
            ' whatever time each row is actually written.
            dataExportation = DateTime.Now
            ' Each row overwrites every field of _chiusuraFiscale before the writers read it. A
            ' NULL column makes CStr or CDate throw, which ends the whole export in the Catch with
            ' -1.
            While readerDatiExport.Read()
                _chiusuraFiscale.codOperatore = CStr(readerDatiExport("CODOPERATORE"))
                _chiusuraFiscale.codPostazione = CStr(readerDatiExport("CODPOSTAZIONE"))
                _chiusuraFiscale.dataChiusuraFiscale = CDate(readerDatiExport("DATACHIUSURAFISCALE"))
                _chiusuraFiscale.numeroUltimoScontrino = CStr(readerDatiExport("NUMEROULTIMOSCONTRINO"))
                _chiusuraFiscale.impAlZero = CStr(readerDatiExport("IMPALZERO"))
                _chiusuraFiscale.ivaAlZero = CStr(readerDatiExport("IVAALZERO"))
                _chiusuraFiscale.lordoAlZero = CStr(readerDatiExport("LORDOALZERO"))
                _chiusuraFiscale.impAlQuattro = CStr(readerDatiExport("IMPALQUATTRO"))
                _chiusuraFiscale.ivaAlQuattro = CStr(readerDatiExport("IVAALQUATTRO"))
                _chiusuraFiscale.lordoAlQuattro = CStr(readerDatiExport("LORDOALQUATTRO"))
                _chiusuraFiscale.impAlDieci = CStr(readerDatiExport("IMPALDIECI"))
                _chiusuraFiscale.ivaAlDieci = CStr(readerDatiExport("IVAALDIECI"))
                _chiusuraFiscale.lordoAlDieci = CStr(readerDatiExport("LORDOALDIECI"))
                _chiusuraFiscale.impAlVenti = CStr(readerDatiExport("IMPALVENTI"))
                _chiusuraFiscale.ivaAlVenti = CStr(readerDatiExport("IVAALVENTI"))
                _chiusuraFiscale.lordoAlVenti = CStr(readerDatiExport("LORDOALVENTI"))
                ' Sum of the four gross amounts. For example, 10,00 + 4,16 + 11,00 + 122,00 gives
                ' 147,16. A value that Decimal.Parse cannot read throws and aborts the export.
                _chiusuraFiscale.totaleLordi = Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(_chiusuraFiscale.lordoAlZero), Decimal.Parse(_chiusuraFiscale.lordoAlQuattro)), Decimal.Parse(_chiusuraFiscale.lordoAlDieci)), Decimal.Parse(_chiusuraFiscale.lordoAlVenti)).ToString()
                ' Sum of the four VAT amounts. With 0 + 0,16 + 1,00 + 22,00 it gives 23,16.
                _chiusuraFiscale.totaleImposteIva = Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(_chiusuraFiscale.ivaAlZero), Decimal.Parse(_chiusuraFiscale.ivaAlQuattro)), Decimal.Parse(_chiusuraFiscale.ivaAlDieci)), Decimal.Parse(_chiusuraFiscale.ivaAlVenti)).ToString()
                ' Net is gross minus VAT, not the sum of the taxable columns. With the figures
                ' above, 147,16 - 23,16 gives 124,00.
                _chiusuraFiscale.totaleNetto = Decimal.Subtract(Decimal.Parse(_chiusuraFiscale.totaleLordi), Decimal.Parse(_chiusuraFiscale.totaleImposteIva)).ToString()
                _chiusuraFiscale.lordoAssegni = CStr(readerDatiExport("LORDOASSEGNI"))
                _chiusuraFiscale.lordoCartePos = CStr(readerDatiExport("LORDOCARTEPOS"))
                _chiusuraFiscale.lordoTicket = CStr(readerDatiExport("LORDOBUONIPASTO"))
                _chiusuraFiscale.lordoACB = CStr(readerDatiExport("LORDOACB"))
                _chiusuraFiscale.numeroProtocollo = CStr(readerDatiExport("NUMEROPROTOCOLLO"))
                ' Row numbers restart at 0 for each registration. The writer leaves the counter at
                ' its last value through ByRef, so it must be reset here.
                rowCounterMOVCO = 0
                ' Writes six MOVCO lines and five MOVIV lines under the current registration
                ' number.
                Call scriviGruppoCassa(fileMOVCO, fileMOVIV, numberRegistration, rowCounterMOVCO, dataExportation, rowParsed)
                ' The giroconti must get their own registration number, so the counter moves on
                ' before the second writer.
                numberRegistration += 1
                rowCounterMOVCO = 0
                ' Writes four MOVCO lines only. No VAT file is passed to this writer.
                Call scriviGiroconti(fileMOVCO, numberRegistration, rowCounterMOVCO, dataExportation, rowParsed)
                numberRegistration += 1
            End While
            ' The reader must be closed before the same connection runs the update procedures,
            ' because a SqlConnection without multiple active result sets allows only one open
            ' reader.
            readerDatiExport.Close()

            ' Case 0 also covers an empty result set. In that case the files are created empty and
            ' both updates still run.
            Select Case rowParsed
                Case 0
                    With cmdMyCommand
                        .Parameters.Clear()
                        .CommandType = CommandType.StoredProcedure
                        .CommandText = "SP_UPDATE_SIGLA_SET_EXPORT"
                    End With
                    ' Marks the read closings as exported. Its affected-row count becomes the
                    ' method's result.
                    returnValue = cmdMyCommand.ExecuteNonQuery()

                    With cmdMyCommand
                        .Parameters.Clear()
                        .CommandType = CommandType.StoredProcedure
                        .CommandText = "SP_UPDATE_PROTOCOLLO"
                    End With
                    ' The result of the protocol update is discarded and does not affect the
                    ' return value.
                    cmdMyCommand.ExecuteNonQuery()
                Case Else
                    ' Reached only when a builder set the code, so the method returns -1 here too.
                    ' Nothing is marked exported, even though the rows already written remain in
                    ' the files.
                    returnValue = rowParsed
            End Select
        Catch errP As Exception
            ' Catches failures from the connection, the folder or file creation, the procedures
            ' and the amount parsing. The error is logged and -1 is returned.
            GestioneErrori.TraceErr(errP, _VG_errRoot, "", "", _VG_errMode)
            returnValue = -1
        Finally
            ' Closing flushes the buffered text. Because this runs in Finally, whatever was
            ' written before a failure still reaches disk.
            If fileMOVCO IsNot Nothing Then fileMOVCO.Close()
            If fileMOVIV IsNot Nothing Then fileMOVIV.Close()
            ' Runs on every path, so the connection goes through CheckConnection whether the
            ' export succeeded or not.
            Call CheckConnection(_conn)
        End Try
        Return returnValue
    End Function

    '------------------------------------------------------------------------------------------------
    'Scrive PRIMO GRUPPO CASSA su file MOVIMENTI CONTABILI
    '------------------------------------------------------------------------------------------------
    Private Sub scriviGruppoCassa(ByRef fileMOVCO As StreamWriter, ByRef fileMOVIV As StreamWriter, ByRef campoNumero As Integer, ByRef campoRiga As Integer, ByRef dataRegistrazione As DateTime, ByRef perrCode As Int16)
        ' Writes the cash group for the current record. Row 0 is a D entry of the total gross on
        ' 090801 with causale C01. Rows 1 to 4 are A entries on 300110 against 090801, for the 20,
        ' 10, 4 and 0 rates in that order. Each carries that rate's taxable amount and VAT, and
        ' each is paired with a MOVIV line of the same number and row. Row 5 books the total VAT
        ' on 191110 in MOVCO only. Every line is written before its error check, so a partly built
        ' line still reaches the file and only the later lines are skipped. An exception here is
        ' logged without changing perrCode.
        Try
            'SCRITTURA DEL PRIMO GRUPPO DI CASSA CONSOLIDATA
            'e cio è il record del dare (cassa) alla data della chiusura fiscale con il riferimento del protocollo che lo identifica nelle scritture contabili e la causale G210-->518
            'tabella_causali.PDF pagina 10 (7 nell'indice del documento) per GC
            fileMOVCO.WriteLine(buildRowForMOVCO(campoNumero.ToString, campoRiga.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, dataRegistrazione.Year.ToString(), dataRegistrazione.Month.ToString(), dataRegistrazione.Day.ToString(), "", _chiusuraFiscale.totaleLordi, "C01", "D", "0", _chiusuraFiscale.totaleLordi, "090801", "      ", _chiusuraFiscale.numeroProtocollo, perrCode))
            If perrCode <> NESSUN_ERRORE Then : Exit Sub : End If
            '  SCRITTURA DEL PRIMO GRUPPO DI IVA
            fileMOVIV.WriteLine(buildRowForMOVIV(campoNumero.ToString, campoRiga.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, dataRegistrazione.Year.ToString(), dataRegistrazione.Month.ToString(), dataRegistrazione.Day.ToString(), "", _chiusuraFiscale.totaleLordi, _chiusuraFiscale.totaleNetto, _chiusuraFiscale.totaleImposteIva, _chiusuraFiscale.numeroProtocollo, perrCode))
            If perrCode <> NESSUN_ERRORE Then : Exit Sub : End If

            ' The row counter is shared by both files, so the MOVCO and MOVIV lines of each rate
            ' carry the same row number.
            campoRiga += 1

            'SCRITTURA DEL PRIMO GRUPPO DI CASSA DEL 20%
            fileMOVCO.WriteLine(buildRowForMOVCO(campoNumero.ToString, campoRiga.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, dataRegistrazione.Year.ToString(), dataRegistrazione.Month.ToString(), dataRegistrazione.Day.ToString(), "20", _chiusuraFiscale.impAlVenti, "C01", "A", _chiusuraFiscale.ivaAlVenti, _chiusuraFiscale.totaleLordi, "300110", "090801", _chiusuraFiscale.numeroProtocollo, perrCode))
            If perrCode <> NESSUN_ERRORE Then : Exit Sub : End If
            'SCRITTURA DEL PRIMO GRUPPO DI IVA DEL 20%
            fileMOVIV.WriteLine(buildRowForMOVIV(campoNumero.ToString, campoRiga.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, dataRegistrazione.Year.ToString(), dataRegistrazione.Month.ToString(), dataRegistrazione.Day.ToString(), "20", _chiusuraFiscale.lordoAlVenti, _chiusuraFiscale.impAlVenti, _chiusuraFiscale.ivaAlVenti, _chiusuraFiscale.numeroProtocollo, perrCode))
            If perrCode <> NESSUN_ERRORE Then : Exit Sub : End If

            campoRiga += 1

            'SCRITTURA DEL PRIMO GRUPPO DI CASSA DEL 10%
            fileMOVCO.WriteLine(buildRowForMOVCO(campoNumero.ToString, campoRiga.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, dataRegistrazione.Year.ToString(), dataRegistrazione.Month.ToString(), dataRegistrazione.Day.ToString(), "10", _chiusuraFiscale.impAlDieci, "C01", "A", _chiusuraFiscale.ivaAlDieci, _chiusuraFiscale.totaleLordi, "300110", "090801", _chiusuraFiscale.numeroProtocollo, perrCode))
            If perrCode <> NESSUN_ERRORE Then : Exit Sub : End If
            'SCRITTURA DEL PRIMO GRUPPO DI IVA DEL 10%
            fileMOVIV.WriteLine(buildRowForMOVIV(campoNumero.ToString, campoRiga.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, dataRegistrazione.Year.ToString(), dataRegistrazione.Month.ToString(), dataRegistrazione.Day.ToString(), "10", _chiusuraFiscale.lordoAlDieci, _chiusuraFiscale.impAlDieci, _chiusuraFiscale.ivaAlDieci, _chiusuraFiscale.numeroProtocollo, perrCode))
            If perrCode <> NESSUN_ERRORE Then : Exit Sub : End If

            campoRiga += 1

            'SCRITTURA DEL PRIMO GRUPPO DI CASSA DEL 4%
            fileMOVCO.WriteLine(buildRowForMOVCO(campoNumero.ToString, campoRiga.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, dataRegistrazione.Year.ToString(), dataRegistrazione.Month.ToString(), dataRegistrazione.Day.ToString(), "4", _chiusuraFiscale.impAlQuattro, "C01", "A", _chiusuraFiscale.ivaAlQuattro, _chiusuraFiscale.totaleLordi, "300110", "090801", _chiusuraFiscale.numeroProtocollo, perrCode))
            If perrCode <> NESSUN_ERRORE Then : Exit Sub : End If
            'SCRITTURA DEL PRIMO GRUPPO DI IVA DEL 4%
            fileMOVIV.WriteLine(buildRowForMOVIV(campoNumero.ToString, campoRiga.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, dataRegistrazione.Year.ToString(), dataRegistrazione.Month.ToString(), dataRegistrazione.Day.ToString(), "4", _chiusuraFiscale.lordoAlQuattro, _chiusuraFiscale.impAlQuattro, _chiusuraFiscale.ivaAlQuattro, _chiusuraFiscale.numeroProtocollo, perrCode))
            If perrCode <> NESSUN_ERRORE Then : Exit Sub : End If

            campoRiga += 1

            'SCRITTURA DEL PRIMO GRUPPO DI CASSA 0%
            fileMOVCO.WriteLine(buildRowForMOVCO(campoNumero.ToString, campoRiga.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, dataRegistrazione.Year.ToString(), dataRegistrazione.Month.ToString(), dataRegistrazione.Day.ToString(), "", _chiusuraFiscale.impAlZero, "C01", "A", _chiusuraFiscale.ivaAlZero, _chiusuraFiscale.totaleLordi, "300110", "090801", _chiusuraFiscale.numeroProtocollo, perrCode))
            If perrCode <> NESSUN_ERRORE Then : Exit Sub : End If
            'SCRITTURA DEL PRIMO GRUPPO DI IVA 0%
            fileMOVIV.WriteLine(buildRowForMOVIV(campoNumero.ToString, campoRiga.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, dataRegistrazione.Year.ToString(), dataRegistrazione.Month.ToString(), dataRegistrazione.Day.ToString(), "", _chiusuraFiscale.lordoAlZero, _chiusuraFiscale.impAlZero, _chiusuraFiscale.ivaAlZero, _chiusuraFiscale.numeroProtocollo, perrCode))
            If perrCode <> NESSUN_ERRORE Then : Exit Sub : End If

            campoRiga += 1

            'SCRITTURA DIVERSI CON VOCE 191110 (altro preso in carico IVA) PER L'IVA E NELLA STESSA VOCE STORNO DELL'IVA USANDO LO STESSO VALORE DI PRIMA E METTENDO A DARE
            fileMOVCO.WriteLine(buildRowForMOVCO(campoNumero.ToString, campoRiga.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, dataRegistrazione.Year.ToString(), dataRegistrazione.Month.ToString(), dataRegistrazione.Day.ToString(), "", _chiusuraFiscale.totaleImposteIva, "C01", "A", _chiusuraFiscale.totaleImposteIva, _chiusuraFiscale.totaleLordi, "191110", "090801", _chiusuraFiscale.numeroProtocollo, perrCode))
            If perrCode <> NESSUN_ERRORE Then : Exit Sub : End If
        Catch errP As Exception
            GestioneErrori.TraceErr(errP, _VG_errRoot, "", "", _VG_errMode)
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------
    'Scrive GIROCONTI ASSEGNI, CARTE DI CREDITO, TICKET, e ALTRI CONTANTI su file MOVIMENTI CONTABILI
    '------------------------------------------------------------------------------------------------
    Private Sub scriviGiroconti(ByRef fileMOVCO As StreamWriter, ByRef campoNumero As Integer, ByRef campoRiga As Integer, ByRef dataRegistrazione As DateTime, ByRef perrCode As Int16)
        ' Writes four MOVCO-only transfer rows under the registration number following the cash
        ' group. All use causale "GC " (three characters, ending in a space), an empty protocol
        ' that the builder turns into blank fields, and a blank counter-account. Cheques, payment
        ' cards and meal tickets are D entries on 090701, 090601 and 090420. The ACB amount is an
        ' A entry on 090801, the account the cash group debited. Each line is checked after it is
        ' written. The counter ends at 4.
        Try
            'SCRITTURA DEL GIROCONTI PER ASSEGNI E CONTROPARTITA SEMPRE 090701
            fileMOVCO.WriteLine(buildRowForMOVCO(campoNumero.ToString, campoRiga.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, dataRegistrazione.Year.ToString(), dataRegistrazione.Month.ToString(), dataRegistrazione.Day.ToString(), "", _chiusuraFiscale.lordoAssegni, "GC ", "D", "0", _chiusuraFiscale.lordoAssegni, "090701", "      ", "", perrCode))
            If perrCode <> NESSUN_ERRORE Then : Exit Sub : End If

            campoRiga += 1

            'SCRITTURA DEL GIROCONTI PER CARTE DI PAGAMENTO E CONTROPARTITA SEMPRE 090601
            fileMOVCO.WriteLine(buildRowForMOVCO(campoNumero.ToString, campoRiga.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, dataRegistrazione.Year.ToString(), dataRegistrazione.Month.ToString(), dataRegistrazione.Day.ToString(), "", _chiusuraFiscale.lordoCartePos, "GC ", "D", "0", _chiusuraFiscale.lordoCartePos, "090601", "      ", "", perrCode))
            If perrCode <> NESSUN_ERRORE Then : Exit Sub : End If

            campoRiga += 1

            'SCRITTURA DEL GIROCONTI PER BUONI PASTO (TICKET) E CONTROPARTITA SEMPRE 090420
            fileMOVCO.WriteLine(buildRowForMOVCO(campoNumero.ToString, campoRiga.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, dataRegistrazione.Year.ToString(), dataRegistrazione.Month.ToString(), dataRegistrazione.Day.ToString(), "", _chiusuraFiscale.lordoTicket, "GC ", "D", "0", _chiusuraFiscale.lordoTicket, "090420", "      ", "", perrCode))
            If perrCode <> NESSUN_ERRORE Then : Exit Sub : End If

            campoRiga += 1

            'SCRITTURA DEL GIROCONTI PER ALTRI CONTANTI E CONTROPARTITA SEMPRE 090801
            fileMOVCO.WriteLine(buildRowForMOVCO(campoNumero.ToString, campoRiga.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, _chiusuraFiscale.dataChiusuraFiscale.Year.ToString, _chiusuraFiscale.dataChiusuraFiscale.Month.ToString, _chiusuraFiscale.dataChiusuraFiscale.Day.ToString, dataRegistrazione.Year.ToString(), dataRegistrazione.Month.ToString(), dataRegistrazione.Day.ToString(), "", _chiusuraFiscale.lordoACB, "GC ", "A", "0", _chiusuraFiscale.lordoACB, "090801", "      ", "", perrCode))
            If perrCode <> NESSUN_ERRORE Then : Exit Sub : End If

            campoRiga += 1
        Catch errP As Exception
            ' Logged only. perrCode is left as it was, so MakeExport can still run the final
            ' updates after an exception here.
            GestioneErrori.TraceErr(errP, _VG_errRoot, "", "", _VG_errMode)
        End Try
    End Sub

    '---------------------------------------------------------------------------------------------------------------------------------------------
    'Funzione Messa in formato rigo su File MOVCO
    '---------------------------------------------------------------------------------------------------------------------------------------------
    Private Function buildRowForMOVCO(ByVal NUMERO As String, ByVal RIGA As String, ByVal YREG As String, ByVal MREG As String, ByVal DREG As String, _
                                      ByVal YCOM As String, ByVal MCOM As String, ByVal DCOM As String, ByVal YDOC As String, ByVal MDOC As String, ByVal DDOC As String, _
                                      ByVal YUAG As String, ByVal MUAG As String, ByVal DUAG As String, ByVal CIVA As String, ByVal IMPORTO As String, ByVal CAUSALE As String, _
                                      ByVal SEGNO As String, ByVal IMPORTOIVA As String, ByVal ImportoLordo As String, ByVal SOTTOCONTO As String, ByVal CONTROPART As String, ByVal numeroProtocollo As String, ByRef errCode As Int16) As String
        ' Builds one MOVCO line by appending fixed segments in column order, so a width change in
        ' any segment shifts every column after it. Registration, competence and document dates
        ' all come from the closing date; only the YUAG group comes from the export time. IMPORTO,
        ' ImportoLordo and IMPORTOIVA each appear twice: once converted to lire and once as
        ' received. errCode is shared by all the FormattaNumero calls and is only ever set to -1,
        ' so one failing amount marks the whole line.
        Dim builder As New StringBuilder("")
        Dim numeroProtocolloREG As String = ""

        ' An empty protocol becomes seven and ten blanks. Otherwise "123" becomes "0000123" for
        ' the short field and "0000000123" for the ten-character field.
        If numeroProtocollo = "" Then
            numeroProtocollo = Space(7)
            numeroProtocolloREG = Space(10)
        Else
            ' AddInitZero takes an Integer, so the protocol string is converted implicitly. This
            ' happens outside the Try, so a non-numeric protocol throws to the caller's handler
            ' instead of setting errCode.
            numeroProtocollo = AddInitZero(numeroProtocollo, 7)
            ' Pads the already padded seven-character value. It converts back to the same number,
            ' so the result is simply the ten-digit form.
            numeroProtocolloREG = AddInitZero(numeroProtocollo, 10)
        End If

        ' On an exception the line built so far is still returned, holding only the segments
        ' appended before the failure.
        Try
            With builder
                '001-007
                .Append(AddInitZero(NUMERO, 7))
                '008-012
                .Append(AddInitZero(RIGA, 5))
                '013-016
                .Append(YREG)
                '017-024
                .Append(YREG & AddInitZero(MREG, 2) & AddInitZero(DREG, 2))
                '025-028
                .Append(YCOM)
                '029-036
                .Append(YCOM & AddInitZero(MCOM, 2) & AddInitZero(DCOM, 2))
                '037-044
                .Append(Space(8))
                '045-052
                .Append(Space(8))
                '053-060
                .Append(Space(8))
                '061-068
                .Append(Space(8))
                '069-076
                .Append(Space(8))
                '077-084
                .Append(Space(8))
                '085-092
                .Append(YDOC & AddInitZero(MDOC, 2) & AddInitZero(DDOC, 2))
                '093-100
                .Append(Space(8))
                '101-108
                .Append(Space(8))
                '109-116
                .Append(Space(8))
                '117-124
                .Append(Space(8))
                '125-132
                .Append(Space(8))
                '133-140
                .Append(YDOC & AddInitZero(MDOC, 2) & AddInitZero(DDOC, 2))
                '141-150
                .Append(numeroProtocolloREG)
                '151-157
                .Append(numeroProtocollo)
                '158-164
                .Append("0000000")
                '165-171
                .Append(Space(7))
                '172-178
                .Append(Space(7))
                '179-185
                .Append(Space(7))
                '186-193
                .Append(SOTTOCONTO & "    ")
                '194
                .Append("A")
                '195-202
                .Append(CONTROPART & "    ")
                '203-212
                .Append(Space(10))
                '213-234
                .Append(CAUSALE)
                '235-264
                .Append(Space(30))
                '265-294
                .Append(Space(30))
                '295-295
                .Append(SEGNO)
                '301-313
                .Append(FormattaNumero(ConvertiEuroInLire(IMPORTO), errCode))
                '314-316
                .Append("   ")
                '317-329
                .Append(FormattaNumero("0", errCode))
                '330-342
                .Append(FormattaNumero("0", errCode))
                '343-355
                .Append(FormattaNumero("0", errCode))
                '356-368
                .Append(FormattaNumero("0", errCode))
                '369-381
                .Append(FormattaNumero("0", errCode))
                '382-394
                .Append(FormattaNumero("0", errCode))
                '395-407
                .Append(FormattaNumero(ConvertiEuroInLire(ImportoLordo), errCode))
                '408-418
                .Append(Space(11))
                '419-429
                .Append(Space(11))
                '430-435
                .Append(Space(6))
                '436-437
                .Append("FA")
                '438-439
                .Append("CO")
                '440-443
                .Append(Space(4))
                '444-448
                .Append(Space(5))
                '449-453
                .Append(Space(5))
                '454-460
                .Append(Space(7))
                '461
                .Append("N")
                '462
                .Append("N")
                '463
                .Append("N")
                '464-470
                .Append(Space(7))
                '471
                .Append("N")
                '472
                .Append("N")
                '473
                .Append("N")
                '474
                .Append(Space(1))
                '475
                .Append(" ")
                '476
                .Append("N")
                '477
                .Append("N")
                '478
                .Append("N")
                '479
                .Append("N")
                '480
                .Append("N")
                '481
                .Append("N")
                '482
                .Append(Space(1))
                '483
                .Append(Space(1))
                '484
                .Append("N")
                '485
                .Append("N")
                '486
                .Append(" ")
                '487
                .Append(Space(1))
                '488-500
                .Append(FormattaNumero("0", errCode))
                '501-513
                .Append(FormattaNumero("0", errCode))
                '514-521
                .Append(Space(8))
                '522-528
                .Append(Space(7))
                '529-536
                .Append(Space(8))
                '537-544
                .Append(Space(8))
                '545-557
                .Append(FormattaNumero("0", errCode))
                '558-565
                .Append(Space(8))
                '566-578
                .Append(FormattaNumero("0", errCode))
                '579
                .Append("N")
                '580
                .Append("N")
                '581
                .Append("N")
                '582
                .Append("N")
                '583-586
                .Append((CIVA & Space(4 - Len(CIVA))))
                '587-599
                .Append(FormattaNumero(ConvertiEuroInLire(IMPORTOIVA), errCode))
                '600-607
                .Append(YREG & AddInitZero(MREG, 2) & AddInitZero(DREG, 2))
                '608-615
                .Append(Space(8))
                '616
                .Append(Space(1))
                '617
                .Append("S")
                '618-625
                .Append(YUAG & AddInitZero(MUAG, 2) & AddInitZero(DUAG, 2))
                '626-633
                .Append("IMPORT  ")
                '634-640
                .Append(Space(7))
                '641-650
                .Append(Space(10))
                '651-657
                .Append(Space(7))
                '658-665
                .Append(Space(8))
                '666-672
                .Append(Space(7))
                '673-677
                .Append(Space(5))
                '678
                .Append("N")
                '679-693
                .Append(Space(15))
                '694-706
                .Append(FormattaNumero(IMPORTO, errCode))
                '707-719
                .Append(FormattaNumero(ImportoLordo, errCode))
                '720-732
                .Append(FormattaNumero("0", errCode))
                '733-745
                .Append(FormattaNumero("0", errCode))
                '746-758
                .Append(FormattaNumero("0", errCode))
                '759-771
                .Append(FormattaNumero(IMPORTOIVA, errCode))
                '772
                .Append("N")
                '773
                .Append("S")
                '774-776
                .Append(Space(3))
                '777
                .Append(Space(1))
                '778
                .Append("N")
                '779
                .Append(Space(1))
                '780
                .Append("N")
                '781-830
                .Append(Space(50))
                '831-849
                .Append(Space(19))
                '850-883
                .Append(Space(34))
            End With
        Catch err As Exception
            GestioneErrori.TraceErr(err, _VG_errRoot, "", "", _VG_errMode)
            ' Signals the caller through the shared ByRef code. The caller writes the partial line
            ' and then stops its group.
            errCode = -1
        End Try

        Return builder.ToString
    End Function

    '---------------------------------------------------------------------------------------------------------------------------------------------
    'Funzione Messa in formato rigo nel file MOVIV
    '---------------------------------------------------------------------------------------------------------------------------------------------
    Private Function buildRowForMOVIV(ByVal NUMERO As String, ByVal RIGA As String, ByVal YREG As String, ByVal MREG As String, ByVal DREG As String, _
                                      ByVal YCOM As String, ByVal MCOM As String, ByVal DCOM As String, ByVal YDOC As String, ByVal MDOC As String, ByVal DDOC As String, _
                                      ByVal YUAG As String, ByVal MUAG As String, ByVal DUAG As String, ByVal CIVA As String, ByVal IMPORTO As String, ByVal Netto As String, ByVal Iva As String, ByVal numeroProtocollo As String, ByRef errCode As Int16) As String
        ' Builds one MOVIV line the same way as the MOVCO builder, with shorter fields. The row
        ' number is padded to three digits instead of five. The account "090801" is fixed and
        ' padded to ten characters, and the pair "CO","FA" appears in the reverse order of the
        ' MOVCO line. Gross, net and VAT appear first converted to lire, then as received. The
        ' competence year and two-digit month come near the end.
        Dim builder As New StringBuilder("")
        Dim numeroProtocolloREG As String = ""

        ' Protocol handling is the same as in buildRowForMOVCO, including the implicit Integer
        ' conversion outside the Try.
        If numeroProtocollo = "" Then
            numeroProtocollo = Space(7)
            numeroProtocolloREG = Space(10)
        Else
            numeroProtocollo = AddInitZero(numeroProtocollo, 7)
            numeroProtocolloREG = AddInitZero(numeroProtocollo, 10)
        End If

        ' As in the MOVCO builder, a failure leaves a shortened line and sets errCode to -1.
        Try
            With builder
                '001-007
                .Append(AddInitZero(NUMERO, 7))
                '008-10
                .Append(AddInitZero(RIGA, 3))
                '011-14
                .Append(YREG)
                '015-021
                .Append(YREG & AddInitZero(MREG, 2) & AddInitZero(DREG, 2))
                '022-26
                .Append(numeroProtocollo)
                '27-34
                .Append(YDOC & AddInitZero(MDOC, 2) & AddInitZero(DDOC, 2))
                '35-44
                .Append(numeroProtocolloREG)
                '0.9.08.01
                .Append("090801    ")
                '55
                .Append("A")
                '56-63
                .Append(Space(8))
                ' 64-71
                .Append(Space(8))
                '72-73
                .Append("CO")
                '74-75
                .Append("FA")
                '76-77
                .Append(Space(2))
                '78-84
                .Append(Space(7))
                '85-88
                .Append(Space(4))
                '87-89
                .Append(Space(3))
                '87-99
                .Append(FormattaNumero("0", errCode))
                '100-112
                .Append(FormattaNumero(ConvertiEuroInLire(IMPORTO), errCode))
                '113-125
                .Append(FormattaNumero(ConvertiEuroInLire(Netto), errCode))
                '126-129
                .Append((CIVA & Space(4 - Len(CIVA))))
                '130-142
                .Append(FormattaNumero(ConvertiEuroInLire(Iva), errCode))
                '143-155
                .Append(FormattaNumero("0", errCode))
                '156-168
                .Append(FormattaNumero("0", errCode))
                '169
                .Append("N")
                '170
                .Append("N")
                '171
                .Append("N")
                '172-173
                .Append(Space(2))
                '174-178
                .Append(Space(4))
                '179
                .Append("N")
                '180
                .Append("N")
                '181
                .Append("S")
                '182-189
                .Append(Space(8))
                '190-197
                .Append(YUAG & AddInitZero(MUAG, 2) & AddInitZero(DUAG, 2))
                '198-201
                .Append(YCOM)
                '202-203
                .Append(AddInitZero(MCOM, 2))
                '204
                .Append("N")
                '205-217
                .Append(FormattaNumero(IMPORTO, errCode))
                '218-230
                .Append(FormattaNumero(Netto, errCode))
                '231-243
                .Append(FormattaNumero(Iva, errCode))
                '244-256
                .Append(FormattaNumero("0", errCode))
                '257-269
                .Append(FormattaNumero("0", errCode))
                '270
                .Append("N")
            End With
        Catch err As Exception
            GestioneErrori.TraceErr(err, _VG_errRoot, "", "", _VG_errMode)
            ' Only ever sets -1, never clears it. A 0 passed in stays 0 unless a segment fails.
            errCode = -1
        End Try

        Return builder.ToString
    End Function

    '------------------------------------------------------------------------------------
    'Funzione Format Zeri davanti al numero
    '------------------------------------------------------------------------------------
    Private Function AddInitZero(ByVal numRec As Integer, ByVal parLength As Int16) As String
        ' The Integer parameter makes every string argument convert implicitly, so "3" becomes 3
        ' and any leading zeros in the input are dropped before padding. Zeros are prepended until
        ' the requested length is reached, so "3" with length 2 gives "03". The value is never
        ' truncated, so 12345678 with length 7 stays eight characters.
        AddInitZero = numRec.ToString
        While AddInitZero.Length < parLength
            AddInitZero = "0" & AddInitZero
        End While
    End Function

    '------------------------------------------------------------------------------------
    'Funzione Formatta Numeri o stringhe numeriche
    '------------------------------------------------------------------------------------
    Private Function FormattaNumero(ByVal strNum As String, ByRef errCode As Int16) As String
        ' Splits on a comma and formats the integer part right-aligned in 13 characters, then ".",
        ' then the fraction right-padded with zeros to 5 digits. Every successful result is 19
        ' characters long. For example, "1234,5" gives nine spaces, then "1234.50000", and "0"
        ' gives twelve spaces, then "0.00000". A dot-separated string has no comma, so it is taken
        ' whole as the integer part: "12.34" gives eight spaces, then "12.34.00000".
        Dim strInt As String = ""
        Dim strDec As String
        strDec = ""

        Try
            Dim pos As Integer

            pos = strNum.IndexOf(",")
            If (pos = -1) Then
                ' No fraction present, so the decimal part is five zeros. More than 13 characters
                ' makes Space receive a negative count and throw.
                strInt = Space(13 - Len(strNum)) & strNum
                strDec = "00000"
                ' Leaves the Try block directly, skipping the comma branch and going to the
                ' return.
                Exit Try
            Else
                strInt = Space(13 - Len(strNum.Substring(0, pos))) & strNum.Substring(0, pos)
                ' A fraction of "5" becomes "50000". More than five fraction digits makes the
                ' Substring length negative and throw. strInt is already set by then, so
                ' "1,123456" returns twelve spaces, then "1." with an empty fraction, and errCode
                ' becomes -1.
                strDec = strNum.Substring(pos + 1) & "00000".Substring(0, 5 - Len(strNum.Substring(pos + 1)))
            End If
        Catch err As Exception
            GestioneErrori.TraceErr(err, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try

        ' Amounts passed straight from the database reach here in whatever separator CStr produced
        ' under the current culture. Only a comma is treated as the decimal mark.
        Return strInt & "." & strDec
    End Function

    '------------------------------------------------------------------------------------
    'Funzione Calcolo dell'importo in Lire (Arrotondamento Secondo Legge)
    '------------------------------------------------------------------------------------
    Private Function ConvertiEuroInLire(ByVal valEuro As String) As String
        ' Returned when the conversion fails, for example on a non-numeric or null value. The
        ' error is logged but no error code is set, and FormattaNumero then renders it as twelve
        ' spaces, then "0.00000".
        ConvertiEuroInLire = "0,00"

        Try
            ' Multiplies the amount by 1936.27 and rounds the product through
            ' GestioneMatematica.stdRND; "10" gives 19362.70 before rounding. Any "." in the
            ' resulting text is replaced with "," so that FormattaNumero finds the decimal mark.
            ConvertiEuroInLire = Replace(GestioneMatematica.stdRND(CDec(valEuro) * 1936.27).ToString, ".", ",")
        Catch err As Exception
            GestioneErrori.TraceErr(err, _VG_errRoot, "", "", _VG_errMode)
        End Try
    End Function

End Class
