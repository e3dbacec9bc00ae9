' Loads the data behind the report viewer. It builds a SQL Server connection from the form's
' server, database and credential fields, opens it once, then runs the typed table adapter or
' adapters that match _reportToView into the shared dataset _dsMivoDor. Each query takes its
' parameters from form fields that the caller must set before FillReport runs, such as date
' ranges, filter codes, or per-document structures holding account, operator and workstation
' codes. Several report values share one query, and a few cases fill two tables. Errors from any
' fill are shown to the user rather than thrown, and the Finally block closes the connection.
Imports System.Data.SqlClient
Imports ElriTor

Partial Public Class ReportViewer
    Inherits Form

#Region "Metodi"

    ''' <summary>
    ''' Fills the typed dataset _dsMivoDor for the report in _reportToView. One connection is
    ''' opened up front and every table adapter in the chosen branch runs on it. A report value with
    ''' no matching Case leaves the dataset untouched.
    ''' </summary>
    Private Sub FillReport()
        ' Starts as Nothing and is assigned before the Try block, so by the time the Finally block
        ' reads cn.State it always holds an object.
        Dim cn As SqlConnection = Nothing
        ' Uses SQL Server authentication with an explicit user id and password taken from four
        ' form fields. No integrated-security setting is added, so all four fields must already
        ' hold usable values.
        Dim connectionString As String = "SERVER=" & _server & ";DATABASE=" & _database & ";UID=" & _uid & ";PWD=" & _pwd & ";"


        Dim tbc As DataTableCollection

        ' The connection is opened outside the Try block. If the server cannot be reached, the
        ' exception leaves FillReport directly, skipping the error message and the Finally block.
        ' EnforceConstraints has not been changed at that point.
        cn = New SqlConnection(connectionString)
        'APRO LA CONNESSIONE
        cn.Open()
        tbc = _dsMivoDor.Tables
        ' With constraints off, DataAdapter.Fill does not raise ConstraintException when
        ' stored-procedure rows break the typed dataset's keys or non-null rules. Rows that would
        ' conflict are loaded as they are.
        _dsMivoDor.EnforceConstraints = False
        ' Every adapter below is handed the already open connection. Fill leaves an open
        ' connection open, so all fills in a branch reuse the same connection without reopening
        ' it. The only close happens in the Finally block.
        Try
            ' Comma-separated values on one Case line share a single query. For example,
            ' ElencoVenditaProdotto and ElencoVenditaConfezione both end up with the same table
            ' filled.
            Select Case _reportToView

                ' The three sales-list report values all fill one table. The only argument is
                ' _suddividi_vendite, so any difference between these reports has to come from
                ' that argument or from the report layout.
                Case Values.Report.ElencoVenditaProdotto, Values.Report.ElencoVenditaConfezione, Values.Report.LISTAARTICOLICONFEZIONIINDATA

                    Dim AdapterVenditaArticoliConfezioni As New MIVODORDataSetTableAdapters.SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATETableAdapter
                    AdapterVenditaArticoliConfezioni.Connection = cn
                    AdapterVenditaArticoliConfezioni.Fill(Me._dsMivoDor.SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE, _suddividi_vendite)

                ' The three stock reports share SP_READ_GIACENZE. The single argument
                ' _filtra_giacenze controls which rows come back.
                Case Values.Report.ElencoGiacenzaProdotto, Values.Report.ElencoGiacenzaConfezione, Values.Report.LISTAGIACENZEINDATA
#Region "CARICO DATI IN REFTEGDATASET"
                    Dim Adapter_giacenze As New MIVODORDataSetTableAdapters.SP_READ_GIACENZETableAdapter
                    Adapter_giacenze.Connection = cn
                    Adapter_giacenze.Fill(Me._dsMivoDor.SP_READ_GIACENZE, _filtra_giacenze)
#End Region
                ' The generic document report reads SP_READ_ORDINE with no arguments, so the rows
                ' depend only on what the stored procedure selects.
                Case Values.Report.DOCUMENTOGENERICO
                    Dim AdapterPreordine As New MIVODORDataSetTableAdapters.SP_READ_ORDINETableAdapter
                    AdapterPreordine.Connection = cn
                    AdapterPreordine.Fill(Me._dsMivoDor.SP_READ_ORDINE)

                Case Values.Report.ElencoDDT
                    Dim AdapterDDT As New MIVODORDataSetTableAdapters.SP_GET_DDTTableAdapter
                    AdapterDDT.Connection = cn
                    AdapterDDT.Fill(Me._dsMivoDor.SP_GET_DDT)

                ' This case and the invoice, value-card and receipt cases below each pass
                ' contoAttivo, codiceOperatore and codicePostazione, in that order. Each report
                ' reads them from its own structure field, so the caller must fill the structure
                ' that matches _reportToView.
                Case Values.Report.DDT_Emesso
                    ' The name AdapterDDT is also used in the previous Case. This compiles because
                    ' each Case block has its own scope.
                    Dim AdapterDDT As New MIVODORDataSetTableAdapters.SP_GET_DDT_EMESSITableAdapter
                    AdapterDDT.Connection = cn
                    AdapterDDT.Fill(Me._dsMivoDor.SP_GET_DDT_EMESSI, Me._datiDDTEMESSO.contoAttivo, Me._datiDDTEMESSO.codiceOperatore, Me._datiDDTEMESSO.codicePostazione)

                Case Values.Report.FatturaEmessa
                    Dim AdapterFatturaEmessa As New MIVODORDataSetTableAdapters.SP_GET_FATTURA_EMESSATableAdapter
                    AdapterFatturaEmessa.Connection = cn
                    AdapterFatturaEmessa.Fill(Me._dsMivoDor.SP_GET_FATTURA_EMESSA, Me._datiFATTURAEMESSA.contoAttivo, Me._datiFATTURAEMESSA.codiceOperatore, Me._datiFATTURAEMESSA.codicePostazione)

                Case Values.Report.CARTA_DI_VALORE_Emesso
                    Dim AdapterCARTA_VALORI_EMESSA As New MIVODORDataSetTableAdapters.SP_GET_CARTA_VALORI_EMESSATableAdapter
                    AdapterCARTA_VALORI_EMESSA.Connection = cn
                    AdapterCARTA_VALORI_EMESSA.Fill(Me._dsMivoDor.SP_GET_CARTA_VALORI_EMESSA, Me._datiCARTAVALORIEMESSA.contoAttivo, Me._datiCARTAVALORIEMESSA.codiceOperatore, Me._datiCARTAVALORIEMESSA.codicePostazione)

                ' Both load reports share one parameterless query and one table.
                Case Values.Report.PATENTINO_Carico, Values.Report.U88_Carico
                    Dim AdapterU88_PATENTINO As New MIVODORDataSetTableAdapters.SP_GET_U88_PATENTINOTableAdapter
                    AdapterU88_PATENTINO.Connection = cn
                    AdapterU88_PATENTINO.Fill(Me._dsMivoDor.SP_GET_U88_PATENTINO)

                Case Values.Report.RicevutaFiscale
                    Dim AdapterRicevutaFiscale As New MIVODORDataSetTableAdapters.SP_GET_RICEVUTA_FISCALETableAdapter
                    AdapterRicevutaFiscale.Connection = cn
                    AdapterRicevutaFiscale.Fill(Me._dsMivoDor.SP_GET_RICEVUTA_FISCALE, Me._datiRICEVUTEFISCALI.contoAttivo, Me._datiRICEVUTEFISCALI.codiceOperatore, Me._datiRICEVUTEFISCALI.codicePostazione)

                ' This case and FatturaDifferita_STAMPA_D fill the same table through the same
                ' parameterless call. The two report values therefore receive identical data from
                ' this method.
                Case Values.Report.FatturaDifferita_STAMPA_S
                    Dim Adapter_FatturaDifferita As New MIVODORDataSetTableAdapters.SP_READ_FATTURA_DIFFERITATableAdapter
                    Adapter_FatturaDifferita.Connection = cn
                    Adapter_FatturaDifferita.Fill(Me._dsMivoDor.SP_READ_FATTURA_DIFFERITA)

                Case Values.Report.FatturaDifferita_STAMPA_D
                    Dim Adapter_FatturaDifferita As New MIVODORDataSetTableAdapters.SP_READ_FATTURA_DIFFERITATableAdapter
                    Adapter_FatturaDifferita.Connection = cn
                    Adapter_FatturaDifferita.Fill(Me._dsMivoDor.SP_READ_FATTURA_DIFFERITA)

                ' The unload report draws from a different stored procedure than the U88 load case
                ' above.
                Case Values.Report.U88_Scarico
                    Dim Adapter_U88_DATAFAX As New MIVODORDataSetTableAdapters.SP_READ_U88_DATAFAXTableAdapter
                    Adapter_U88_DATAFAX.Connection = cn
                    Adapter_U88_DATAFAX.Fill(Me._dsMivoDor.SP_READ_U88_DATAFAX)

                ' The external-order cases cover four states: being filled in, in shipment, in
                ' fulfilment, and to be settled. Each state has its own parameterless stored
                ' procedure and table.
                Case Values.Report.Ordine_Esterno_In_Compilazione
                    Dim Adapter_Ordini_Esterni_In_Compilazione As New MIVODORDataSetTableAdapters.SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONETableAdapter
                    Adapter_Ordini_Esterni_In_Compilazione.Connection = cn
                    Adapter_Ordini_Esterni_In_Compilazione.Fill(Me._dsMivoDor.SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE)

                Case Values.Report.Ordine_Esterno_In_Spedizione
                    Dim Adapter_Ordini_Esterni_in_Spedizione As New MIVODORDataSetTableAdapters.SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONETableAdapter
                    Adapter_Ordini_Esterni_in_Spedizione.Connection = cn
                    Adapter_Ordini_Esterni_in_Spedizione.Fill(Me._dsMivoDor.SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE)

                Case Values.Report.Ordine_Esterno_In_Evasione
                    Dim Adapter_Ordini_Esterni_in_Evasione As New MIVODORDataSetTableAdapters.SP_READ_ORDINI_ESTERNI_IN_EVASIONETableAdapter
                    Adapter_Ordini_Esterni_in_Evasione.Connection = cn
                    Adapter_Ordini_Esterni_in_Evasione.Fill(Me._dsMivoDor.SP_READ_ORDINI_ESTERNI_IN_EVASIONE)

                Case Values.Report.Ordine_Esterno_DA_Saldare
                    Dim adapter_ordini_esterni_DA_Saldare As New MIVODORDataSetTableAdapters.SP_READ_ORDINI_ESTERNI_DA_SALDARETableAdapter
                    adapter_ordini_esterni_DA_Saldare.Connection = cn
                    adapter_ordini_esterni_DA_Saldare.Fill(Me._dsMivoDor.SP_READ_ORDINI_ESTERNI_DA_SALDARE)

                ' The internal-order cases mirror the four external-order states, each with its
                ' own table and no arguments.
                Case Values.Report.Ordine_Interno_In_Compilazione
                    Dim adapter_ordini_interno_in_compilazione As New MIVODORDataSetTableAdapters.SP_READ_ORDINI_INTERNI_IN_COMPILAZIONETableAdapter
                    adapter_ordini_interno_in_compilazione.Connection = cn
                    adapter_ordini_interno_in_compilazione.Fill(Me._dsMivoDor.SP_READ_ORDINI_INTERNI_IN_COMPILAZIONE)
                Case Values.Report.Ordine_Interno_In_Spedizione
                    Dim adapter_ordini_interno_in_spedizione As New MIVODORDataSetTableAdapters.SP_READ_ORDINI_INTERNI_IN_SPEDIZIONETableAdapter
                    adapter_ordini_interno_in_spedizione.Connection = cn
                    adapter_ordini_interno_in_spedizione.Fill(Me._dsMivoDor.SP_READ_ORDINI_INTERNI_IN_SPEDIZIONE)
                Case Values.Report.Ordine_Interno_In_Evasione
                    Dim adapter_ordini_interno_in_evasione As New MIVODORDataSetTableAdapters.SP_READ_ORDINI_INTERNI_IN_EVASIONETableAdapter
                    adapter_ordini_interno_in_evasione.Connection = cn
                    adapter_ordini_interno_in_evasione.Fill(Me._dsMivoDor.SP_READ_ORDINI_INTERNI_IN_EVASIONE)

                Case Values.Report.Ordine_Interno_DA_Saldare
                    Dim adapter_ordini_interni_DA_Saldare As New MIVODORDataSetTableAdapters.SP_READ_ORDINI_INTERNI_DA_SALDARETableAdapter
                    adapter_ordini_interni_DA_Saldare.Connection = cn
                    adapter_ordini_interni_DA_Saldare.Fill(Me._dsMivoDor.SP_READ_ORDINI_INTERNI_DA_SALDARE)

                ' No query runs for this value. The dataset is left as it was, just like a value
                ' with no Case.
                Case Values.Report.FatturazioneBuoniPasto

                ' Reuses the sales date-range fields _dataInizioVenditaArticoli and
                ' _dataFineVenditaArticoli as the period, together with the operator and company
                ' codes.
                Case Values.Report.StoricoIngressiUscite
                    Dim adapter_Storico_Ingressi_Uscite As New MIVODORDataSetTableAdapters.SP_READ_OPERATORI_INGRESSIUSCITETableAdapter
                    adapter_Storico_Ingressi_Uscite.Connection = cn
                    adapter_Storico_Ingressi_Uscite.Fill(Me._dsMivoDor.SP_READ_OPERATORI_INGRESSIUSCITE, Me._dataInizioVenditaArticoli, Me._dataFineVenditaArticoli, Me._codOperatore, Me._azienda)

                ' Unlike the statistics cases, the period here comes from _datiREPORTBUONIPASTO
                ' and not from the shared date fields. The issuer code narrows the result.
                Case Values.Report.FatturazioneMensileFornitoriBuoniPasto
                    Dim Adapter_fbp As New MIVODORDataSetTableAdapters.SP_READ_FOR_FATTURAZIONE_BUONIPASTOTableAdapter
                    Adapter_fbp.Connection = cn
                    Adapter_fbp.Fill(Me._dsMivoDor.SP_READ_FOR_FATTURAZIONE_BUONIPASTO, Me._datiREPORTBUONIPASTO.dataInizioRicerca, Me._datiREPORTBUONIPASTO.dataFineRicerca, Me._datiREPORTBUONIPASTO.codiceEmittente)

                ' RECUPERO LO STORICO DEI MOVIMENTI DELLE GIACENZE DELL'ARTICOLO
                Case Values.Report.MovimentiGiacenze
                    ' Takes the product and company codes. The caller must set _codProdotto for
                    ' the article whose stock history is wanted.
                    Dim adapter_movimenti_giacenze As New MIVODORDataSetTableAdapters.SP_READ_MOVIMENTI_GIACENZETableAdapter
                    adapter_movimenti_giacenze.Connection = cn
                    adapter_movimenti_giacenze.Fill(Me._dsMivoDor.SP_READ_MOVIMENTI_GIACENZE, Me._codProdotto, Me._azienda)

                ' Passes eight filter codes in a fixed order: sector, group, category, product,
                ' supplier, department, VAT rate, brand. The packaging case below passes the same
                ' eight fields in the same order.
                Case Values.Report.ANAGRAFICA_ARTICOLI
                    Dim adapter_anagrafica_articoli As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_ARTICOLITableAdapter
                    adapter_anagrafica_articoli.Connection = cn
                    adapter_anagrafica_articoli.Fill(Me._dsMivoDor.SP_REPORT_ANAGRAFICA_ARTICOLI, Me._codSettore, Me._codGruppo, Me._codCategoria, Me._codProdotto, Me._codFornitore, Me._codReparto, Me._codAliquotaIva, Me._codMarca)

                Case Values.Report.ANAGRAFICA_CONFEZIONI
                    Dim adapter_anagrafica_confezioni As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_CONFEZIONITableAdapter
                    adapter_anagrafica_confezioni.Connection = cn
                    adapter_anagrafica_confezioni.Fill(Me._dsMivoDor.SP_REPORT_ANAGRAFICA_CONFEZIONI, Me._codSettore, Me._codGruppo, Me._codCategoria, Me._codProdotto, Me._codFornitore, Me._codReparto, Me._codAliquotaIva, Me._codMarca)

                ' The master-list cases from here down to ANAGRAFICA_EDICOLA take no arguments and
                ' fill one table each.
                Case Values.Report.ANAGRAFICA_MARCHE
                    Dim adapter_anagrafica_marche As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_MARCHETableAdapter
                    adapter_anagrafica_marche.Connection = cn
                    adapter_anagrafica_marche.Fill(Me._dsMivoDor.SP_REPORT_ANAGRAFICA_MARCHE)

                Case Values.Report.ANAGRAFICA_FORNITORI
                    Dim adapter_anagrafica_fornitori As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_FORNITORITableAdapter
                    adapter_anagrafica_fornitori.Connection = cn
                    adapter_anagrafica_fornitori.Fill(Me._dsMivoDor.SP_REPORT_ANAGRAFICA_FORNITORI)

                Case Values.Report.ANAGRAFICA_CATEGORIE
                    Dim adapter_anagrafica_categorie As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_CATEGORIETableAdapter
                    adapter_anagrafica_categorie.Connection = cn
                    adapter_anagrafica_categorie.Fill(Me._dsMivoDor.SP_REPORT_ANAGRAFICA_CATEGORIE)

                Case Values.Report.ANAGRAFICA_GRUPPI
                    Dim adapter_anagrafica_gruppi As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_GRUPPITableAdapter
                    adapter_anagrafica_gruppi.Connection = cn
                    adapter_anagrafica_gruppi.Fill(Me._dsMivoDor.SP_REPORT_ANAGRAFICA_GRUPPI)

                Case Values.Report.ANAGRAFICA_SETTORI
                    Dim adapter_anagrafica_settori As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_SETTORITableAdapter
                    adapter_anagrafica_settori.Connection = cn
                    adapter_anagrafica_settori.Fill(Me._dsMivoDor.SP_REPORT_ANAGRAFICA_SETTORI)

                Case Values.Report.ANAGRAFICA_CLIENTI
                    Dim adapter_anagrafica_cliente As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_CLIENTITableAdapter
                    adapter_anagrafica_cliente.Connection = cn
                    adapter_anagrafica_cliente.Fill(Me._dsMivoDor.SP_REPORT_ANAGRAFICA_CLIENTI)

                Case Values.Report.ANAGRAFICA_VETTORI
                    Dim adapter_anagrafica_vettori As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_VETTORITableAdapter
                    adapter_anagrafica_vettori.Connection = cn
                    adapter_anagrafica_vettori.Fill(Me._dsMivoDor.SP_REPORT_ANAGRAFICA_VETTORI)

                Case Values.Report.ANAGRAFICA_EMITTENTIBP
                    Dim adapter_anagrafica_emittenti As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_EMITTENTIBPTableAdapter
                    adapter_anagrafica_emittenti.Connection = cn
                    adapter_anagrafica_emittenti.Fill(Me._dsMivoDor.SP_REPORT_ANAGRAFICA_EMITTENTIBP)

                ' Two tables are filled in sequence. If the agencies fill throws, the banks table
                ' stays filled and the error is reported by the Catch block.
                Case Values.Report.ANAGRAFICA_BANCHEAGENZIE
                    Dim adapter_anagrafica_banca As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_BANCHETableAdapter
                    adapter_anagrafica_banca.Connection = cn
                    adapter_anagrafica_banca.Fill(Me._dsMivoDor.SP_REPORT_ANAGRAFICA_BANCHE)

                    'AGENZIE
                    Dim adapter_anagrafica_agenzie As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_AGENZIETableAdapter
                    adapter_anagrafica_agenzie.Connection = cn
                    adapter_anagrafica_agenzie.Fill(Me._dsMivoDor.SP_REPORT_ANAGRAFICA_AGENZIE)

                Case Values.Report.ANAGRAFICA_TURNI
                    Dim adapter_anagrafica_turni As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_TURNITableAdapter
                    adapter_anagrafica_turni.Connection = cn
                    adapter_anagrafica_turni.Fill(Me._dsMivoDor.SP_REPORT_ANAGRAFICA_TURNI)

                Case Values.Report.ANAGRAFICA_OPERATORI
                    Dim adapter_anagrafica_operatori As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_OPERATORITableAdapter
                    adapter_anagrafica_operatori.Connection = cn
                    adapter_anagrafica_operatori.Fill(Me._dsMivoDor.SP_REPORT_ANAGRAFICA_OPERATORI)

                Case Values.Report.ANAGRAFICA_EDICOLA
                    Dim adapter_Articoli_Edicola As New MIVODORDataSetTableAdapters.SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLATableAdapter
                    adapter_Articoli_Edicola.Connection = cn
                    adapter_Articoli_Edicola.Fill(Me._dsMivoDor.SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA)

                Case Values.Report.OrdineLogistaInterno
                    Dim adapter_Ordine_Logista As New MIVODORDataSetTableAdapters.SP_READ_ORDINE_LOGISTATableAdapter
                    adapter_Ordine_Logista.Connection = cn
                    adapter_Ordine_Logista.Fill(Me._dsMivoDor.SP_READ_ORDINE_LOGISTA)

                ' Both fidelity print reports pass the client range (from, to), the card number
                ' and the card type, in that order.
                Case Values.Report.StampaCodiceFidelity, Values.Report.STAMPAFIDELITYCARDS
                    Dim Adapter_Stampa_fidelity As New MIVODORDataSetTableAdapters.SP_REPORT_STAMPA_FIDELITYTableAdapter
                    Adapter_Stampa_fidelity.Connection = cn
                    Adapter_Stampa_fidelity.Fill(Me._dsMivoDor.SP_REPORT_STAMPA_FIDELITY, Me._stampaFidelityDalCliente, Me._stampaFidelityAlCliente, Me._stampaFidelityNumero, Me._stampaFidelityTipologia)

                ' This case picks one statistics query from two flags and the fidelity code, then
                ' may add a sales fill. Trace 1: with _is_tipologia_cliente False, _codFidelity
                ' "A1" and _filtri_cliente False, the by-client query runs with "A1", then the
                ' sales query also runs. Trace 2: with _is_tipologia_cliente True and
                ' _filtri_cliente True, only the filtered by-type query runs.
                Case Values.Report.StatisticaFidelityPerTipoCliente
                    ' Declared here without New. Only the two plain by-client branches below
                    ' create and use this adapter.
                    Dim adapter_fidelity_per_tipo_cliente As MIVODORDataSetTableAdapters.SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATETableAdapter

                    ' STATISTICA PER TIPOLOGIA DI CLIENTE
                    If _is_tipologia_cliente = True Then
                        ' In the by-type branch, _filtri_cliente alone chooses between the
                        ' filtered and unfiltered procedures. The fidelity code plays no part
                        ' here.
                        If _filtri_cliente Then
                            ' STATISTICA PER TIPOLOGIA DI CLIENTE - DETTAGLIO
                            Dim adapter_fidelity_per_tipo_cliente_filtrato As New MIVODORDataSetTableAdapters.SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATETableAdapter
                            adapter_fidelity_per_tipo_cliente_filtrato.Connection = cn
                            ' _filtri_cliente is passed in the same argument position where the
                            ' unfiltered call below passes an empty string.
                            adapter_fidelity_per_tipo_cliente_filtrato.Fill(Me._dsMivoDor.SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE, Me._dataInizioVenditaArticoli, Me._dataFineVenditaArticoli, Me._codtipocliente, Me._filtri_cliente)
                        Else
                            Dim adapter_fidelity_per_tipo_cliente_data As New MIVODORDataSetTableAdapters.SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATETableAdapter
                            adapter_fidelity_per_tipo_cliente_data.Connection = cn
                            adapter_fidelity_per_tipo_cliente_data.Fill(Me._dsMivoDor.SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE, Me._dataInizioVenditaArticoli, Me._dataFineVenditaArticoli, Me._codtipocliente, "")
                        End If
                    Else
                        ' STATISTICA PER CLIENTE
                        If _codFidelity <> String.Empty Then
                            ' STATISTICA PER CLIENTE ASSEGNATO - DETTAGLIO
                            adapter_fidelity_per_tipo_cliente = New MIVODORDataSetTableAdapters.SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATETableAdapter
                            adapter_fidelity_per_tipo_cliente.Connection = cn
                            adapter_fidelity_per_tipo_cliente.Fill(Me._dsMivoDor.SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE, Me._dataInizioVenditaArticoli, Me._dataFineVenditaArticoli, Me._codCliente, Me._codFidelity)
                        Else
                            ' This point is reached only when no fidelity code was given. Here
                            ' _filtri_cliente picks the filtered or unfiltered per-client query.
                            If _filtri_cliente Then
                                ' STATISTICA PER CLIENTE CON FILTRO - DETTAGLIO
                                Dim adapter_fidelity_per_cliente_filtrato As New MIVODORDataSetTableAdapters.SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATETableAdapter
                                adapter_fidelity_per_cliente_filtrato.Connection = cn
                                adapter_fidelity_per_cliente_filtrato.Fill(Me._dsMivoDor.SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE, Me._dataInizioVenditaArticoli, Me._dataFineVenditaArticoli, Me._codCliente, Me._filtri_cliente)
                            Else
                                ' STATISTICA PER CLIENTE - DETTAGLIO
                                adapter_fidelity_per_tipo_cliente = New MIVODORDataSetTableAdapters.SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATETableAdapter
                                adapter_fidelity_per_tipo_cliente.Connection = cn
                                adapter_fidelity_per_tipo_cliente.Fill(Me._dsMivoDor.SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE, Me._dataInizioVenditaArticoli, Me._dataFineVenditaArticoli, Me._codCliente, "")
                            End If
                        End If
                    End If
                    ' The sales-with-fidelity table is filled after whichever statistics branch
                    ' ran, but only when _filtri_cliente is False. Filtered runs leave
                    ' SP_STAT_VENDITE_WITH_FIDELITY as it was.
                    If _filtri_cliente = False Then
                        Dim adapter_vendite_fidelity As New MIVODORDataSetTableAdapters.SP_STAT_VENDITE_WITH_FIDELITYTableAdapter
                        adapter_vendite_fidelity.Connection = cn

                        ' -1 is the value meaning no fingerprint id. For example, with _idImpronta
                        ' 7 the fill receives _codFidelity and 7. With -1 it receives an empty
                        ' string and -1, regardless of _codFidelity.
                        If _idImpronta <> -1 Then
                            ' STATISTICA PER CLIENTE CON IDIMPRONTA SPECIFICATO
                            adapter_vendite_fidelity.Fill(Me._dsMivoDor.SP_STAT_VENDITE_WITH_FIDELITY, Me._dataInizioVenditaArticoli, Me._dataFineVenditaArticoli, Me._codFidelity, Me._idImpronta)
                        Else
                            ' ALTRIMENTI STAMPO TUTTE LE VENDITE DEL CLIENTE
                            adapter_vendite_fidelity.Fill(Me._dsMivoDor.SP_STAT_VENDITE_WITH_FIDELITY, Me._dataInizioVenditaArticoli, Me._dataFineVenditaArticoli, "", -1)
                        End If
                    End If

                ' Runs two fills into separate tables over the same date range. The first filters
                ' by client and fidelity code; the second gets an empty string, False and
                ' _idImpronta.
                Case Values.Report.StatisticaFidelityOperatoriFidelity
                    Dim adapter_fidelity_per_tipo_cliente As New MIVODORDataSetTableAdapters.SP_STAT_FIDELITY_BY_CLIENTETableAdapter
                    adapter_fidelity_per_tipo_cliente.Connection = cn
                    adapter_fidelity_per_tipo_cliente.Fill(Me._dsMivoDor.SP_STAT_FIDELITY_BY_CLIENTE, Me._dataInizioVenditaArticoli, Me._dataFineVenditaArticoli, Me._codCliente, Me._codFidelity)
                    Dim adapter_statistica_movimenti_fidelity As New MIVODORDataSetTableAdapters.SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTETableAdapter
                    adapter_statistica_movimenti_fidelity.Connection = cn
                    adapter_statistica_movimenti_fidelity.Fill(Me._dsMivoDor.SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE, Me._dataInizioVenditaArticoli, Me._dataFineVenditaArticoli, "", False, Me._idImpronta)

                ' Both the sales rows and the splitter rows are queried with the same
                ' _suddivisePer. This keeps both tables built from the same split choice.
                Case Values.Report.StatisticaDinamica
                    Dim adapter_vendita_articoli As New MIVODORDataSetTableAdapters.SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICATableAdapter
                    adapter_vendita_articoli.Connection = cn
                    adapter_vendita_articoli.Fill(Me._dsMivoDor.SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA, Me._suddivisePer)

                    Dim adapter_suddivisioni_statistica As New MIVODORDataSetTableAdapters.SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICATableAdapter
                    adapter_suddivisioni_statistica.Connection = cn
                    adapter_suddivisioni_statistica.Fill(Me._dsMivoDor.SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICA, Me._suddivisePer)

                ' The simplified certificate needs only one table, with no arguments.
                Case Values.Report.AttestatoVenditaSemplificato
                    Dim adapter_asc As New MIVODORDataSetTableAdapters.SP_READ_ATTESTATO_VENDITA_SEMPLIFICATOTableAdapter
                    adapter_asc.Connection = cn
                    adapter_asc.Fill(Me._dsMivoDor.SP_READ_ATTESTATO_VENDITA_SEMPLIFICATO)


                ' The detailed certificate fills two tables, the detail rows and then the general
                ' rows, both without arguments.
                Case Values.Report.AttestatoVenditaDettagliato
                    Dim adapter_avd As New MIVODORDataSetTableAdapters.SP_READ_ATTESTATO_VENDITA_DETTAGLIATOTableAdapter
                    adapter_avd.Connection = cn
                    adapter_avd.Fill(Me._dsMivoDor.SP_READ_ATTESTATO_VENDITA_DETTAGLIATO)

                    Dim adapter_avg As New MIVODORDataSetTableAdapters.SP_READ_ATTESTATO_VENDITA_GENERALETableAdapter
                    adapter_avg.Connection = cn
                    adapter_avg.Fill(Me._dsMivoDor.SP_READ_ATTESTATO_VENDITA_GENERALE)


            End Select

        Catch ex As Exception
            ' Any exception from a fill is traced and shown as an error message instead of being
            ' rethrown. FillReport then returns normally, and tables filled earlier in the same
            ' branch keep their rows.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            ' Runs after success and after the Catch. The state check skips Close if the
            ' connection is no longer open.
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try

    End Sub


#End Region
End Class
