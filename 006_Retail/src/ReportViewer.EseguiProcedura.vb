' Prepares and shows the report chosen by the _reportToView field. EseguiProcedura branches on
' that value in one of three ways. Some kinds drop their buffer tables through DropTablesBuffer,
' fill them with an ExecSp method, call FillReport and then drop the tables again. Some run only
' an ExecSp step before FillReport, and the rest go straight to FillReport. One Short error code
' is passed by reference through every step and tested against NESSUN_ERRORE after each one. The
' table names sit in the _bufferTableNames and _bufferTableNames_ALL fields, and DropTablesBuffer
' does its database work on the shared _conn field.
Option Strict Off
Option Explicit On

Imports ElriTor.VisualizzazioneMessaggi
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports ElriTor.Generazione
Imports ElriTor.Stampe
Imports System.Runtime.InteropServices

Partial Public Class ReportViewer
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "Methods"

    ''' <summary>
    ''' Runs the preparation for the current _reportToView and then FillReport. Every failure path
    ''' shows a message through MSG_ERR and returns before FillReport, so the report is never loaded
    ''' after a buffer table failed to drop or fill.
    ''' </summary>
    Private Sub EseguiProcedura()

        ' Starts at 0 and is passed ByRef to each step. DropTablesBuffer only ever sets it to -1
        ' and never back, so once a drop fails the value stays failed for the rest of this call.
        Dim errCode As Short = 0

        ' There is no Case Else, so a report kind not listed below does nothing at all: no table
        ' is touched and no report is loaded.
        Select Case _reportToView
            Case ElriTor.Values.Report.VenditaArticoliConfezioni, ElriTor.Values.Report.VenditaArticoliConfezioni_ALL, ElriTor.Values.Report.LISTAARTICOLICONFEZIONIINDATA

                '--------------------------------------------------------------------------------------------------------------
                _bufferTableNames = Nothing
                ' Because the field was just set to Nothing, ReDim Preserve has nothing to keep
                ' and creates a fresh one-element array, so no name from an earlier run survives.
                ReDim Preserve _bufferTableNames(0)
                ' The same table name is used by the Estrazione_Vendite_ArticoliConfezionati
                ' branch further down, so both report kinds read and clear one shared buffer
                ' table.
                _bufferTableNames(0) = "REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE"

                ' Clears any copy of the table left from an earlier run so the fill starts from
                ' nothing. The result is not tested here; the single check below covers both
                ' drops.
                DropTablesBuffer(_bufferTableNames, errCode)
                '--------------------------------------------------------------------------------------------------------------
                _bufferTableNames_ALL = Nothing
                ReDim Preserve _bufferTableNames_ALL(0)
                _bufferTableNames_ALL(0) = "REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_ALL"

                ' This drop still runs when the first one failed, and errCode stays -1 even if
                ' this one succeeds. For example, the first drop fails (-1) and the second
                ' succeeds (still -1), so the check below shows the message for code 00510501 and
                ' returns.
                DropTablesBuffer(_bufferTableNames_ALL, errCode)
                '--------------------------------------------------------------------------------------------------------------
                Select Case errCode
                    ' An empty Case: a value equal to NESSUN_ERRORE simply carries on to the next
                    ' step.
                    Case NESSUN_ERRORE
                    Case Else
                        ' Exit Sub skips the fill and FillReport, and whatever the failed drop
                        ' left in the database stays as it is.
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni._DG("00510501"), True)
                        Exit Sub
                End Select
                'Popolamento tabella
                Call ExecSpVenditaArticoliConfezioniInData(errCode)
                ' Tested again because the fill step writes the same ByRef errCode. Any other
                ' value stops before FillReport, and the table is left for the opening drop of the
                ' next run to clear.
                Select Case errCode
                    Case NESSUN_ERRORE
                    Case Else
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni._DG("00510502"), True)
                        Exit Sub
                End Select
                'carica il report
                Call FillReport()
                '--------------------------------------------------------------------------------------------------------------
                DropTablesBuffer(_bufferTableNames, errCode)
                ' Removes both buffer tables after FillReport has returned. A failure here is
                ' logged inside DropTablesBuffer and sets errCode, but nothing reads errCode
                ' afterwards.
                DropTablesBuffer(_bufferTableNames_ALL, errCode)
                '--------------------------------------------------------------------------------------------------------------

                '-----------------------------------------------------------------------------------------------------------
            Case ElriTor.Values.Report.GiacenzePezzo, ElriTor.Values.Report.GiacenzePezzo_ALL, ElriTor.Values.Report.LISTAGIACENZEINDATA

                ' Reset the same way as above, so ReDim Preserve yields a new one-element array.
                _bufferTableNames = Nothing
                ReDim Preserve _bufferTableNames(0)
                ' This branch uses one buffer table only and leaves _bufferTableNames_ALL as it
                ' was.
                _bufferTableNames(0) = "REPORT_GIACENZE"

                ' A single drop here, so errCode reflects only this one table.
                DropTablesBuffer(_bufferTableNames, errCode)

                Select Case errCode
                    Case NESSUN_ERRORE
                    Case Else
                        ' Message code 00510503 covers a failed drop; 00510504 below covers a
                        ' failed fill.
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni._DG("00510503"), True)
                        Exit Sub
                End Select
                'Popolamento tabella
                Call ExecSpGiacenze(errCode)
                Select Case errCode
                    Case NESSUN_ERRORE
                    Case Else
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni._DG("00510504"), True)
                        Exit Sub
                End Select
                'carica il report
                Call FillReport()

                ' Cleanup after loading; as in the first branch, its error code is not tested.
                DropTablesBuffer(_bufferTableNames, errCode)

                '-----------------------------------------------------------------------------------------------------------
            Case ElriTor.Values.Report.DOCUMENTOGENERICO


                '--------------------------------------------------------------------------------------------------------------
                _bufferTableNames = Nothing
                ReDim Preserve _bufferTableNames(0)
                ' One table again, with the same drop, fill, load and drop order as the stock
                ' branch but its own message codes.
                _bufferTableNames(0) = "REPORT_ORDINE"

                ' The drop must succeed before ExecSpOrdine runs, so a stale table from an earlier
                ' run is never fed to FillReport.
                DropTablesBuffer(_bufferTableNames, errCode)
                '--------------------------------------------------------------------------------------------------------------
                Select Case errCode
                    Case NESSUN_ERRORE
                    Case Else
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni._DG("00510505"), True)
                        Exit Sub
                End Select
                'Popolamento tabella
                Call ExecSpOrdine(errCode)
                Select Case errCode
                    Case NESSUN_ERRORE
                    Case Else
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni._DG("00510506"), True)
                        Exit Sub
                End Select
                'carica il report
                Call FillReport()
                '--------------------------------------------------------------------------------------------------------------
                DropTablesBuffer(_bufferTableNames, errCode)


                '-----------------------------------------------------------------------------------------------------------
            Case ElriTor.Values.Report.Preddtinterno

                'Popolamento tabella
                Call ExecSpPreDdtInterno(errCode)
                ' No buffer table is dropped in this branch; only the fill step decides whether
                ' FillReport runs.
                Select Case errCode
                    Case NESSUN_ERRORE
                    Case Else
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni._DG("00510507"), True)
                        Exit Sub
                End Select
                'carica il report
                Call FillReport()

                '-----------------------------------------------------------------------------------------------------------
            Case ElriTor.Values.Report.OrdineEsterno
                'carica il report
                Call FillReport()
                '-----------------------------------------------------------------------------------------------------------
            Case ElriTor.Values.Report.OrdineInterno

                ' Like OrdineEsterno above and RigheRientroSpedizione below, this kind has no
                ' preparation step here.
                Call FillReport()

                '-----------------------------------------------------------------------------------------------------------
            Case ElriTor.Values.Report.RigheRientroSpedizione

                Call FillReport()

                '-----------------------------------------------------------------------------------------------------------

            Case ElriTor.Values.Report.Preget88
                'Popolamento tabella
                Call ExecSpPreGetU88(errCode)
                ' Same fill-then-load pattern, with its own message code 00510508.
                Select Case errCode
                    Case NESSUN_ERRORE
                    Case Else
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni._DG("00510508"), True)
                        Exit Sub
                End Select
                'carica il report
                FillReport()

                '-----------------------------------------------------------------------------------------------------------
            Case ElriTor.Values.Report.GiacenzePezzoOLD

                ' Unlike GiacenzePezzo, no REPORT_GIACENZE table is dropped or filled for this
                ' kind.
                Call FillReport()
                '-----------------------------------------------------------------------------------------------------------
            Case ElriTor.Values.Report.PreGetFatturaSemplificata

                'Popolamento tabella
                Call ExecSpPreGetFatturaSemplificata(errCode)
                ' Each fill-only branch has its own message code so the shown error identifies
                ' which fill failed.
                Select Case errCode
                    Case NESSUN_ERRORE
                    Case Else
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni._DG("00510509"), True)
                        Exit Sub
                End Select
                'carica il report
                FillReport()
            ' Same fill-then-load pattern as the branch above, with message code 00510510.
            Case ElriTor.Values.Report.PreGetFatturaDettagliata

                'Popolamento tabella
                Call ExecSpPreGetFatturaDettagliata(errCode)
                Select Case errCode
                    Case NESSUN_ERRORE
                    Case Else
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni._DG("00510510"), True)
                        Exit Sub
                End Select
                'carica il report
                FillReport()
            ' Same fill-then-load pattern, with message code 00510511.
            Case ElriTor.Values.Report.preget88_data_fax

                'Popolamento tabella
                Call ExecSpPreGetU88DataFax(errCode)
                Select Case errCode
                    Case NESSUN_ERRORE
                    Case Else
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni._DG("00510511"), True)
                        Exit Sub
                End Select
                'carica il report

                FillReport()

            ' The four external-order kinds and the five internal-order kinds below each pair one
            ' ExecSp method with its own message code, 00510512 through 00510520, and none of them
            ' drops a buffer table.
            Case ElriTor.Values.Report.PreGetOrdiniEsterniInCompilazione
                Call ExecSpPreGetOrdiniEsterniInCompilazione(errCode)
                Select Case errCode
                    Case NESSUN_ERRORE
                    Case Else
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni._DG("00510512"), True)
                        Exit Sub
                End Select
                'carica il report
                FillReport()
            ' Fill-then-load, message code 00510513.
            Case ElriTor.Values.Report.PreGetOrdiniEsterniInSpedizione
                Call ExecSpPreGetOrdiniEsterniInSpedizione(errCode)
                Select Case errCode
                    Case NESSUN_ERRORE
                    Case Else
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni._DG("00510513"), True)
                        Exit Sub
                End Select
                'carica il report
                FillReport()
            ' Fill-then-load, message code 00510514.
            Case ElriTor.Values.Report.PreGetOrdiniEsterniInEvasione
                Call ExecSpPreGetOrdiniEsterniInEvasione(errCode)
                Select Case errCode
                    Case NESSUN_ERRORE
                    Case Else
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni._DG("00510514"), True)
                        Exit Sub
                End Select
                'carica il report
                FillReport()
            ' Fill-then-load, message code 00510515.
            Case ElriTor.Values.Report.PreGetOrdiniEsterniDaSaldare
                Call ExecSpPreGetOrdiniEsterniDaSaldare(errCode)
                Select Case errCode
                    Case NESSUN_ERRORE
                    Case Else
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni._DG("00510515"), True)
                        Exit Sub
                End Select
                'carica il report
                FillReport()
            ' Fill-then-load for the first internal-order kind, message code 00510516.
            Case ElriTor.Values.Report.PreGetOrdiniInterniInCompilazione
                Call ExecSpPreGetOrdiniInterniInCompilazione(errCode)
                Select Case errCode
                    Case NESSUN_ERRORE
                    Case Else
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni._DG("00510516"), True)
                        Exit Sub
                End Select
                'carica il report
                FillReport()
            ' Fill-then-load, message code 00510517.
            Case ElriTor.Values.Report.PreGetOrdiniInterniInSpedizione
                Call ExecSpPreGetOrdiniInterniInSpedizione(errCode)
                Select Case errCode
                    Case NESSUN_ERRORE
                    Case Else
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni._DG("00510517"), True)
                        Exit Sub
                End Select
                'carica il report
                FillReport()
            ' Fill-then-load, message code 00510518.
            Case ElriTor.Values.Report.PreGetOrdiniInterniInEvasione
                Call ExecSpPreGetOrdiniInterniInEvasione(errCode)
                Select Case errCode
                    Case NESSUN_ERRORE
                    Case Else
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni._DG("00510518"), True)
                        Exit Sub
                End Select
                'carica il report
                FillReport()
            ' Fill-then-load, message code 00510519.
            Case ElriTor.Values.Report.PreGetOrdiniInterniDaSaldare
                Call ExecSpPreGetOrdiniInterniDaSaldare(errCode)
                Select Case errCode
                    Case NESSUN_ERRORE
                    Case Else
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni._DG("00510519"), True)
                        Exit Sub
                End Select
                'carica il report
                FillReport()
            ' Fill-then-load, message code 00510520, the last of this run of order kinds.
            Case ElriTor.Values.Report.PreGetOrdiniInterniInRicezione
                Call ExecSpPreGetOrdiniInterniInRicezione(errCode)
                Select Case errCode
                    Case NESSUN_ERRORE
                    Case Else
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni._DG("00510520"), True)
                        Exit Sub
                End Select
                'carica il report
                FillReport()


            ' All kinds in this list share one branch that goes directly to FillReport without
            ' touching any table.
            Case ElriTor.Values.Report.ANAGRAFICA_ARTICOLI, ElriTor.Values.Report.ANAGRAFICA_CONFEZIONI, ElriTor.Values.Report.ANAGRAFICA_MARCHE, _
                 ElriTor.Values.Report.ANAGRAFICA_FORNITORI, ElriTor.Values.Report.ANAGRAFICA_CATEGORIE, ElriTor.Values.Report.ANAGRAFICA_GRUPPI, _
                 ElriTor.Values.Report.ANAGRAFICA_SETTORI, ElriTor.Values.Report.ANAGRAFICA_CLIENTI, ElriTor.Values.Report.ANAGRAFICA_VETTORI, _
                 ElriTor.Values.Report.ANAGRAFICA_EMITTENTIBP, ElriTor.Values.Report.ANAGRAFICA_BANCHEAGENZIE, ElriTor.Values.Report.ANAGRAFICA_TURNI, _
                 ElriTor.Values.Report.ANAGRAFICA_OPERATORI, ElriTor.Values.Report.ANAGRAFICA_EDICOLA, ElriTor.Values.Report.STAMPAFIDELITYCARDS

                Call FillReport()

            ' The issued documents and the fidelity statistics read their rows in FillReport only.
            Case ElriTor.Values.Report.DDTEMESSI, ElriTor.Values.Report.FATTURAEMESSA, ElriTor.Values.Report.RICEVUTEFISCALI, _
                 ElriTor.Values.Report.CARTAVALORIEMESSA, ElriTor.Values.Report.BUONIPASTO, _
                 ElriTor.Values.Report.STATISTICA_VENDITE_FIDELITY, ElriTor.Values.Report.STATISTICA_MOVIMENTI_FIDELITY

                ' errCode is not used here, so FillReport is the only step that can fail for these
                ' kinds.
                Call FillReport()

            ' Direct load with no preparation.
            Case ElriTor.Values.Report.ContainerDiTrasferimento

                Call FillReport()

            ' Direct load with no preparation.
            Case ElriTor.Values.Report.ProntaPerLaVendita

                Call FillReport()

            ' Fill-then-load with message code 00510522.
            Case ElriTor.Values.Report.PreGetStatistica_Movimenti

                ' A failure here stops before FillReport, as in the other fill branches.
                Call ExecSpPreGetStatistica_Movimenti(errCode)
                Select Case errCode
                    Case NESSUN_ERRORE
                    Case Else
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni._DG("00510522"), True)
                        Exit Sub
                End Select
                'carica il report
                FillReport()

              'Report AS400

            Case ElriTor.Values.Report.SituazioneMagazzino_Seleziona_Modello, _
                 ElriTor.Values.Report.SituazioneMagazzino_Seleziona_Sotto_Categoria, _
                 ElriTor.Values.Report.Prospetto_Prezzi_Modelli, _
                 ElriTor.Values.Report.Prospetto_Riassortimenti_Modelli, _
                 ElriTor.Values.Report.Prospetto_Riassortimenti_Modelli_DataFissa, _
                 ElriTor.Values.Report.Prospetto_Riassortimenti_Modelli_RangeData, _
                 ElriTor.Values.Report.Prospetto_Riassortimenti_Capi_RangeData, _
                 ElriTor.Values.Report.Prospetto_PickingRiassortimento_Modelli, _
                 ElriTor.Values.Report.ProspettoStoricoDocumenti, _
                 ElriTor.Values.Report.ProspettoStoricoDocumenti_Magazzino, _
                 ElriTor.Values.Report.ProspettoStoricoDocumenti_Sottocategoria, _
                 ElriTor.Values.Report.ProspettoStoricoDocumenti_SottocategoriaPromo, _
                 ElriTor.Values.Report.Bilancio_Periodo_Controllo, _
                 ElriTor.Values.Report.VenditaAllaData

                'carica il report
                FillReport()

            ' Fill-then-load with message code 00510523.
            Case ElriTor.Values.Report.StampaOrdineXLS
                Call ExecSpPreGetStampaOrdineXLS(errCode)
                Select Case errCode
                    Case NESSUN_ERRORE
                    Case Else
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni._DG("00510523"), True)
                        Exit Sub
                End Select
                'carica il report
                FillReport()

            ' This kind and the two Bilancio_ComboMagazzino variants below are separate Cases,
            ' each with only a direct FillReport.
            Case ElriTor.Values.Report.Bilancio_ComboMagazzino
                'carica il report
                FillReport()

            ' Direct load with no preparation.
            Case ElriTor.Values.Report.Bilancio_ComboMagazzino_PeriodoControllo

                'carica il report
                FillReport()

            ' Direct load with no preparation.
            Case ElriTor.Values.Report.Bilancio_ComboMagazzino_Totalizzatori

                'carica il report
                FillReport()


            ' Repeats the two-table sequence of the VenditaArticoliConfezioni branch with message
            ' codes 00510524 and 00510525, so a change to one copy is not picked up by the other.
            Case ElriTor.Values.Report.Estrazione_Vendite_ArticoliConfezionati

                '--------------------------------------------------------------------------------------------------------------
                _bufferTableNames = Nothing
                ReDim Preserve _bufferTableNames(0)
                ' Same table name as the first branch; running either report kind drops whatever
                ' the other left behind.
                _bufferTableNames(0) = "REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE"

                DropTablesBuffer(_bufferTableNames, errCode)
                '--------------------------------------------------------------------------------------------------------------
                _bufferTableNames_ALL = Nothing
                ReDim Preserve _bufferTableNames_ALL(0)
                ' Same name as in the first branch for the second buffer table.
                _bufferTableNames_ALL(0) = "REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_ALL"

                ' As in the first branch, errCode stays -1 if either drop failed, and the check
                ' below reads the combined result.
                DropTablesBuffer(_bufferTableNames_ALL, errCode)
                '--------------------------------------------------------------------------------------------------------------
                Select Case errCode
                    Case NESSUN_ERRORE
                    Case Else
                        ' Reached when either of the two drops above failed.
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni._DG("00510524"), True)
                        Exit Sub
                End Select
                'Popolamento tabella
                Call ExecSpVenditaArticoliConfezioniInData(errCode)
                Select Case errCode
                    Case NESSUN_ERRORE
                    Case Else
                        ' Reached when the fill failed after both drops succeeded.
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni._DG("00510525"), True)
                        Exit Sub
                End Select
                'carica il report
                Call FillReport()
                '--------------------------------------------------------------------------------------------------------------
                DropTablesBuffer(_bufferTableNames, errCode)
                ' Final cleanup; the result is not read.
                DropTablesBuffer(_bufferTableNames_ALL, errCode)
                '--------------------------------------------------------------------------------------------------------------


            Case ElriTor.Values.Report.AttestatoVendita, ElriTor.Values.Report.ResendeAttestatoVendita, ElriTor.Values.Report.AttestatoVenditaDettagliato, _
                 ElriTor.Values.Report.AttestatoVenditaSemplificato

                '--------------------------------------------------------------------------------------------------------------
                _bufferTableNames = Nothing
                ' All four sale-certificate kinds share this one table, so they drop and refill
                ' the same buffer.
                ReDim Preserve _bufferTableNames(0)
                _bufferTableNames(0) = "STAMPA_ATTESTATO_VENDITA"

                ' Must succeed before ExecSpPreGetAttestatoVendita runs; a failure shows code
                ' 00510526 and stops.
                DropTablesBuffer(_bufferTableNames, errCode)
                '--------------------------------------------------------------------------------------------------------------
                Select Case errCode
                    Case NESSUN_ERRORE
                    Case Else
                        ' Exit Sub leaves the table as the failed drop left it.
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni._DG("00510526"), True)
                        Exit Sub
                End Select
                'Popolamento tabella
                Call ExecSpPreGetAttestatoVendita(errCode)
                ' A failed fill shows code 00510527 and skips FillReport.
                Select Case errCode
                    Case NESSUN_ERRORE
                    Case Else
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni._DG("00510527"), True)
                        Exit Sub
                End Select
                'carica il report
                Call FillReport()
                '--------------------------------------------------------------------------------------------------------------
                DropTablesBuffer(_bufferTableNames, errCode)
                '--------------------------------------------------------------------------------------------------------------


        End Select

    End Sub

    ''' <summary>
    ''' Drops each table named in tables from the GESTIONALE database, using the _conn field. On an
    ''' exception it logs through TraceErr, skips the names not yet processed and sets pErrCode to
    ''' -1. On success pErrCode is left untouched, so callers must start it at a non-error value. An
    ''' empty array still opens the connection but runs no command.
    ''' </summary>
    Private Sub DropTablesBuffer(ByVal tables As String(), ByRef pErrCode As Short)
        ' A single command object is reused for every name; only its CommandText changes on each
        ' pass.
        Dim cmd As SqlClient.SqlCommand
        Dim myTab As String

        ' Every error, including a failure to open the connection, ends in the Catch, so the
        ' caller only ever learns of it through pErrCode.
        Try

            '***************************************************************************************************************
            ' DB LOCALE
            '***************************************************************************************************************
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            ' Setting ConnectionString and calling Open both need _conn to be closed on entry; on
            ' an open connection ADO.NET throws InvalidOperationException, which the Catch turns
            ' into pErrCode = -1.
            _conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.GESTIONALE)

            ' Opened on each call, because the Finally hands _conn to CheckConnection at the end
            ' of every call.
            _conn.Open()
            '***************************************************************************************************************


            cmd = _conn.CreateCommand

            '--------------------------------------------------------------------------------------------------------------------------------
            For Each myTab In tables

                With cmd
                    ' The guard looks in sys.objects for an object of type U (a user table) under
                    ' the dbo name, and DROP TABLE runs only when that lookup finds one. The name
                    ' goes into the SQL text as is; for example, REPORT_GIACENZE yields the IF
                    ' EXISTS test, a line break, then DROP TABLE REPORT_GIACENZE.
                    .CommandText = "IF  EXISTS (SELECT * FROM sys.objects " & _
                                    "WHERE object_id = OBJECT_ID(N'[dbo].[" & myTab & " ]') AND type in (N'U'))" & vbCrLf & _
                                    "DROP TABLE " & myTab
                    ' Plain text batch, not a stored procedure call.
                    .CommandType = CommandType.Text

                    ' One round trip per name. An exception on any name jumps to the Catch, so
                    ' later names in the array are not dropped.
                    .ExecuteNonQuery()
                End With
            Next
            '--------------------------------------------------------------------------------------------------------------------------------
            Exit Sub

        Catch ex As Exception
            '--------------------------------------------------------------------------------------------------------------------------------
            ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            ' The only value this method ever writes to pErrCode, and it is written only here.
            pErrCode = -1


        Finally

            ' Runs after the normal Exit Sub as well as after the Catch, so CheckConnection
            ' receives _conn on both paths.
            ElriTor.OLD_FUNCTION.CheckConnection(_conn)

        End Try

    End Sub

#End Region

End Class
