Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports ElriTor.AppParameters
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports System.Data
Imports System.IO
Partial Public Class ReportViewer
    Inherits System.Windows.Forms.Form
#Region "Dichiarazioni"
#End Region
#Region "Form_Operations"

    ''' <summary>
    ''' Builds the template path for _reportToView, loads it, binds _dsMivoDor, shows it in the
    ''' viewer, logs on, applies parameters, runs the preparation step, exports and frees memory.
    ''' Errors are shown to the user, not rethrown.
    ''' </summary>
    Public Sub caricaForm()
        ' path starts empty, and only a matching case sets it. It is used solely to name the file
        ' handed to Load.
        Dim path As String = ""
        ' The Try covers template choice, binding, logon, parameters, export and cleanup alike. An
        ' exception in any of them skips every later step.
        Try
            ' The price-precision setting picks one of two template families. With it on, most
            ' file names end in "0000". U88_PATENTINO, U88_DATA_FAX, every Ordini_* file,
            ' StampaPerXls and the Anagrafica files other than Articoli and Confezioni have the
            ' same name in both branches. A template added to one branch usually needs a matching
            ' case in the other.
            If ElriTor.Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo = True Then
                ' There is no Case Else. A report value without its own case here loads no
                ' template, and the steps after End Select still run on _report as it already
                ' stands.
                Select Case _reportToView
                    ' Three report values share one template. Only the data in _dsMivoDor and the
                    ' parameters applied later can tell them apart.
                    Case ElriTor.Values.Report.ArticoliConfedzioniInData, ElriTor.Values.Report.ConfezioniInData, ElriTor.Values.Report.LISTAARTICOLICONFEZIONIINDATA
                        ' Every path is AppParameters.Path, then the folder attribute read from
                        ' the XML handler, then "\" and the file name. No separator is added after
                        ' AppParameters.Path, so it must end with one. For example, "C:\App\" and
                        ' "Reports" give "C:\App\Reports\ListaArticoliConfezioniInData0000.rpt".
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/reporttemplates/@path") & "\" & "ListaArticoliConfezioniInData0000.rpt"
                        ' Each case loads right after building its path. A folder attribute that
                        ' points to the wrong place therefore fails here, at Load, before any data
                        ' is bound.
                        _report.Load(path)
                    ' As with the previous case, three report values map to a single file, here
                    ' Lista_Giacenze0000.rpt in reporttemplates.
                    Case ElriTor.Values.Report.ArticoliGiacenza, ElriTor.Values.Report.ConfezioniGiacenza, ElriTor.Values.Report.LISTAGIACENZEINDATA
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/reporttemplates/@path") & "\" & "Lista_Giacenze0000.rpt"
                        _report.Load(path)
                    ' Doc_Generico also reads reporttemplates. Its file name differs between the
                    ' two branches only by the 0000 suffix.
                    Case ElriTor.Values.Report.Doc_Generico
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/reporttemplates/@path") & "\" & "DocumentoGenerico0000.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.DdtInterni
                        ' DdtInterni reads the ddt folder, while DdtEmessi reads the separate
                        ' ddtemessi folder.
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/ddt/@path") & "\" & "ddtinterno0000.rpt"
                        _report.Load(path)
                    ' The ddtemessi folder needs DDT_EMESSI0000.rpt for this branch and
                    ' DDT_EMESSI.rpt for the other, since the precision setting is read on each
                    ' call.
                    Case ElriTor.Values.Report.DdtEmessi
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/ddtemessi/@path") & "\" & "DDT_EMESSI0000.rpt"
                        _report.Load(path)
                    ' In this branch the template is always FATTURE_EMESSE0000, whatever fattura2
                    ' holds. The A4 double variant exists only when precision is off.
                    Case ElriTor.Values.Report.FattureEmesse
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/fattureemesse/@path") & "\" & "FATTURE_EMESSE0000.rpt"
                        _report.Load(path)
                    ' The report value is CarteAccreditoEmesse, but the folder attribute and the
                    ' file name are the cartevaloriemesse ones. Search by the XPath, not by the
                    ' value name.
                    Case ElriTor.Values.Report.CarteAccreditoEmesse
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/cartevaloriemesse/@path") & "\" & "CARTE_VALORI_EMESSE0000.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.U88Patentino
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/u88patentino/@path") & "\" & "U88_PATENTINO.rpt"
                        _report.Load(path)
                    ' Always RICEVUTE_FISCALI0000 here, whatever ricevuta2 holds. The A4 double
                    ' variant is chosen only in the other branch.
                    Case ElriTor.Values.Report.RicevuteFiscali
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/ricevutefiscali/@path") & "\" & "RICEVUTE_FISCALI0000.rpt"
                        _report.Load(path)
                    ' FattureDifferiteSemplificate and FattureDifferiteDettagliate each read their
                    ' own folder attribute rather than sharing one.
                    Case ElriTor.Values.Report.FattureDifferiteSemplificate
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/fatturedifferitesemplificate/@path") & "\" & "FATTURE_DIFFERITE_SEMPLIFICATE0000.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.FattureDifferiteDettagliate
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/fatturedifferitedettagliate/@path") & "\" & "FATTURE_DIFFERITE_DETTAGLIATE0000.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.U88DataFAX
                        ' Always U88_DATA_FAX here, whatever urgente holds. The urgent template is
                        ' picked only when precision is off.
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/u88datafax/@path") & "\" & "U88_DATA_FAX.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.OrdiniEsterniInCompilazione
                        ' All Ordini templates live in the statistiche folder and have no
                        ' precision variant. The same file names appear in both branches.
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\" & "Ordini_esterni_in_compilazione.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.OrdiniEsterniInSpedizione
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\" & "Ordini_esterni_in_spedizione.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.OrdiniEsterniInEvasione
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\" & "Ordini_esterni_in_evasione.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.OrdiniEsterniDaSaldare
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\" & "Ordini_esterni_da_saldare.rpt"
                        _report.Load(path)
                    ' Interni has five Ordini cases and esterni has four. The extra one is
                    ' OrdiniInterniInRicezione.
                    Case ElriTor.Values.Report.OrdiniInterniInCompilazione
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\" & "Ordini_interni_in_compilazione.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.OrdiniInterniInSpedizione
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\" & "Ordini_interni_in_spedizione.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.OrdiniInterniInEvasione
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\" & "Ordini_interni_in_evasione.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.OrdiniInterniDaSaldare
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\" & "Ordini_interni_da_saldare.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.OrdiniInterniInRicezione
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\" & "Ordini_interni_in_ricezione.rpt"
                        _report.Load(path)
                    ' BuoniPasto has its own buonipasto folder attribute, and in this branch the
                    ' file name gains 0000.
                    Case ElriTor.Values.Report.BuoniPasto
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/buonipasto/@path") & "\" & "BUONI_PASTO0000.rpt"
                        _report.Load(path)
                    ' Both Xls-suffixed types load ordinary .rpt templates here.
                    ' IngressiUsciteOperatori comes from reporttemplates, Movimenti from the
                    ' movimenti folder.
                    Case ElriTor.Values.Report.IngressiUsciteOperatoriXls
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/reporttemplates/@path") & "\" & "IngressiUsciteOperatori0000.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.MovimentiMagazzinoPulitoXls
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/movimenti/@path") & "\" & "Movimenti0000.rpt"
                        _report.Load(path)
                    ' The anagrafiche folder must hold both Anagrafica_Articoli0000.rpt and
                    ' Anagrafica_Articoli.rpt, and likewise both Confezioni files, one for each
                    ' precision setting.
                    Case ElriTor.Values.Report.ANAGRAFICA_ARTICOLI
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_Articoli0000.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ANAGRAFICA_CONFEZIONI
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_Confezioni0000.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ANAGRAFICA_MARCHE
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_Marche.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ANAGRAFICA_FORNITORI
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_Fornitori.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ANAGRAFICA_CATEGORIE
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_Categorie.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ANAGRAFICA_GRUPPI
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_Gruppi.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ANAGRAFICA_SETTORI
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_Settori.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ANAGRAFICA_CLIENTI
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_Clienti.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ANAGRAFICA_VETTORI
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_Vettori.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ANAGRAFICA_EMITTENTIBP
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_EmittentiBP.rpt"
                        _report.Load(path)
                    ' The single value ANAGRAFICA_BANCHEAGENZIE loads one file, whose name
                    ' contains a hyphen: Anagrafica_Banche-Agenzie.rpt.
                    Case ElriTor.Values.Report.ANAGRAFICA_BANCHEAGENZIE
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_Banche-Agenzie.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ANAGRAFICA_TURNI
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_Turni.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ANAGRAFICA_OPERATORI
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_Operatori.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ANAGRAFICA_EDICOLA
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_Edicola.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.StampaPerXls
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/reporttemplates/@path") & "\" & "StampaPerXls.rpt"
                        _report.Load(path)
                    ' GestioneFidelityCards and STAMPAFIDELITYCARDS load the same file. Like the
                    ' SaldoFidelity and SaldoFideCards templates, it comes from the stampeFidelity
                    ' attribute.
                    Case ElriTor.Values.Report.GestioneFidelityCards, ElriTor.Values.Report.STAMPAFIDELITYCARDS
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\" & "StampaFidelityCards0000.rpt"
                        _report.Load(path)
                    ' In this branch, SaldoFidelity is the only case whose file depends on two
                    ' fields, _is_tipologia_cliente and _filtri_cliente.
                    Case ElriTor.Values.Report.SaldoFidelity
                        ' SaldoFidelity has eight templates: customer type or single customer,
                        ' times the _filtri_cliente value. 1 gives Residui, 2 Ricariche and 3
                        ' Passaggi. Any other value, including 0 or a negative number, falls to
                        ' VenditeConFidelity.
                        If _is_tipologia_cliente = True Then
                            If _filtri_cliente = 1 Then
                                path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\" & "ResiduiFidelityTIPOCliente0000.rpt"
                            ElseIf _filtri_cliente = 2 Then
                                path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\" & "RicaricheFidelityTIPOCliente0000.rpt"
                            ElseIf _filtri_cliente = 3 Then
                                path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\" & "PassaggiFidelityTIPOCliente0000.rpt"
                            Else
                                path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\" & "VenditeConFidelityDiUnTIPOCliente0000.rpt"
                            End If
                        Else
                            ' The single-customer side uses the same 1, 2 and 3 mapping, with file
                            ' names that lack TIPO.
                            If _filtri_cliente = 1 Then
                                path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\" & "ResiduiFidelityCliente0000.rpt"
                            ElseIf _filtri_cliente = 2 Then
                                path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\" & "RicaricheFidelityCliente0000.rpt"
                            ElseIf _filtri_cliente = 3 Then
                                path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\" & "PassaggiFidelityCliente0000.rpt"
                            Else
                                path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\" & "VenditeConFidelityDiUnCliente0000.rpt"
                            End If
                        End If
                        ' Load sits after the nested If so that all four branches share one load
                        ' of whichever path was built.
                        _report.Load(path)
                    ' SaldoFideCards ignores _is_tipologia_cliente and _filtri_cliente and always
                    ' loads MovimentiConFidelityDiUnCliente0000.rpt.
                    Case ElriTor.Values.Report.SaldoFideCards
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\" & "MovimentiConFidelityDiUnCliente0000.rpt"
                        _report.Load(path)
                    ' The template for VenditeCatSuddiviseDinamicamente is named
                    ' VenditeSuddiviseDinamicamente, without Cat, in both branches.
                    Case ElriTor.Values.Report.VenditeCatSuddiviseDinamicamente
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/reporttemplates/@path") & "\" & "VenditeSuddiviseDinamicamente0000.rpt"
                        _report.Load(path)
                    ' Both attestato templates read the attestatiemessi attribute.
                    Case ElriTor.Values.Report.AttestatoVenditaDettagliato
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/attestatiemessi/@path") & "\" & "StampaAttestatoVenditaDettagliato0000.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.AttestatoVenditaSemplificato
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/attestatiemessi/@path") & "\" & "StampaAttestatoVenditaSemplificato0000.rpt"
                        _report.Load(path)
                    ' CaricoMissioneEsterno has a case but no statements, so path stays empty and
                    ' no Load runs. Binding, logon, parameters and export still execute on _report
                    ' as it stands.
                    Case ElriTor.Values.Report.CaricoMissioneEsterno
                End Select
            Else
                ' Precision off: standard templates, plus the extra variant choices for
                ' FattureEmesse, RicevuteFiscali and U88DataFAX.
                Select Case _reportToView
                    ' These are the same three report values as in the precision-on branch,
                    ' loading the same file name without the 0000 suffix.
                    Case ElriTor.Values.Report.ArticoliConfedzioniInData, ElriTor.Values.Report.ConfezioniInData, ElriTor.Values.Report.LISTAARTICOLICONFEZIONIINDATA
                        ' Each case queries the XML handler once, with its own XPath, and only
                        ' after the case is chosen. The attribute value is concatenated unchanged,
                        ' so it may hold a subfolder such as "Reports\Standard".
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/reporttemplates/@path") & "\" & "ListaArticoliConfezioniInData.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ArticoliGiacenza, ElriTor.Values.Report.ConfezioniGiacenza, ElriTor.Values.Report.LISTAGIACENZEINDATA
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/reporttemplates/@path") & "\" & "Lista_Giacenze.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.Doc_Generico
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/reporttemplates/@path") & "\" & "DocumentoGenerico.rpt"
                        _report.Load(path)
                    ' This case uses the same ddt folder as in the precision-on branch. The file
                    ' is ddtinterno.rpt, in lower case as in the other branch.
                    Case ElriTor.Values.Report.DdtInterni
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/ddt/@path") & "\" & "ddtinterno.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.DdtEmessi
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/ddtemessi/@path") & "\" & "DDT_EMESSI.rpt"
                        _report.Load(path)

                    Case ElriTor.Values.Report.FattureEmesse
                        ' fattura2 is read only when precision is off and the report is
                        ' FattureEmesse. _datiFATTURAEMESSA must hold the caller's choice before
                        ' caricaForm runs. True picks the A4 double-copy layout.
                        If _datiFATTURAEMESSA.fattura2 = True Then
                            path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/fattureemesse/@path") & "\" & "FATTURE_EMESSE_A4_doppie.rpt"
                        Else
                            path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/fattureemesse/@path") & "\" & "FATTURE_EMESSE.rpt"
                        End If
                        ' Load follows the If, so both FattureEmesse files go through a single
                        ' call. The two files share the fattureemesse folder.
                        _report.Load(path)

                    Case ElriTor.Values.Report.CarteAccreditoEmesse
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/cartevaloriemesse/@path") & "\" & "CARTE_VALORI_EMESSE.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.U88Patentino
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/u88patentino/@path") & "\" & "U88_PATENTINO.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.RicevuteFiscali
                        ' ricevuta2 is read only on this path. _datiRICEVUTEFISCALI must be set
                        ' before caricaForm whenever RicevuteFiscali is shown with precision off.
                        If _datiRICEVUTEFISCALI.ricevuta2 = True Then
                            path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/ricevutefiscali/@path") & "\" & "RICEVUTE_FISCALI_A4_doppie.rpt"
                        Else
                            path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/ricevutefiscali/@path") & "\" & "RICEVUTE_FISCALI.rpt"
                        End If
                        _report.Load(path)
                    Case ElriTor.Values.Report.FattureDifferiteSemplificate
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/fatturedifferitesemplificate/@path") & "\" & "FATTURE_DIFFERITE_SEMPLIFICATE.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.FattureDifferiteDettagliate
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/fatturedifferitedettagliate/@path") & "\" & "FATTURE_DIFFERITE_DETTAGLIATE.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.U88DataFAX
                        ' urgente is read only on this path. True switches to the urgent fax
                        ' template in the same u88datafax folder.
                        If _datiU88DATAFAX.urgente = True Then
                            path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/u88datafax/@path") & "\" & "U88_DATA_FAX_URGENTE.rpt"
                        Else
                            path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/u88datafax/@path") & "\" & "U88_DATA_FAX.rpt"
                        End If
                        _report.Load(path)

                    ' The nine Ordini cases here build the same paths as in the precision-on
                    ' branch, so a renamed Ordini file needs changing in both places.
                    Case ElriTor.Values.Report.OrdiniEsterniInCompilazione

                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\" & "Ordini_esterni_in_compilazione.rpt"
                        _report.Load(path)

                    Case ElriTor.Values.Report.OrdiniEsterniInSpedizione
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\" & "Ordini_esterni_in_spedizione.rpt"
                        _report.Load(path)

                    Case ElriTor.Values.Report.OrdiniEsterniInEvasione

                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\" & "Ordini_esterni_in_evasione.rpt"
                        _report.Load(path)

                    Case ElriTor.Values.Report.OrdiniEsterniDaSaldare

                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\" & "Ordini_esterni_da_saldare.rpt"
                        _report.Load(path)

                    Case ElriTor.Values.Report.OrdiniInterniInCompilazione

                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\" & "Ordini_interni_in_compilazione.rpt"
                        _report.Load(path)

                    Case ElriTor.Values.Report.OrdiniInterniInSpedizione

                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\" & "Ordini_interni_in_spedizione.rpt"
                        _report.Load(path)

                    Case ElriTor.Values.Report.OrdiniInterniInEvasione

                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\" & "Ordini_interni_in_evasione.rpt"
                        _report.Load(path)

                    Case ElriTor.Values.Report.OrdiniInterniDaSaldare

                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\" & "Ordini_interni_da_saldare.rpt"
                        _report.Load(path)

                    ' OrdiniInterniInRicezione has the same template name in both branches, in the
                    ' same statistiche folder as the other Ordini reports.
                    Case ElriTor.Values.Report.OrdiniInterniInRicezione

                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/statistiche/@path") & "\" & "Ordini_interni_in_ricezione.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.BuoniPasto
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/buonipasto/@path") & "\" & "BUONI_PASTO.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.IngressiUsciteOperatoriXls
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/reporttemplates/@path") & "\" & "IngressiUsciteOperatori.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.MovimentiMagazzinoPulitoXls
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/movimenti/@path") & "\" & "Movimenti.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ANAGRAFICA_ARTICOLI
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_Articoli.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ANAGRAFICA_CONFEZIONI
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_Confezioni.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ANAGRAFICA_MARCHE
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_Marche.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ANAGRAFICA_FORNITORI
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_Fornitori.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ANAGRAFICA_CATEGORIE
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_Categorie.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ANAGRAFICA_GRUPPI
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_Gruppi.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ANAGRAFICA_SETTORI
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_Settori.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ANAGRAFICA_CLIENTI
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_Clienti.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ANAGRAFICA_VETTORI
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_Vettori.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ANAGRAFICA_EMITTENTIBP
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_EmittentiBP.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ANAGRAFICA_BANCHEAGENZIE
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_Banche-Agenzie.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ANAGRAFICA_TURNI
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_Turni.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ANAGRAFICA_OPERATORI
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_Operatori.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.ANAGRAFICA_EDICOLA
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/anagrafiche/@path") & "\" & "Anagrafica_Edicola.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.StampaPerXls
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/reporttemplates/@path") & "\" & "StampaPerXls.rpt"
                        _report.Load(path)
                    ' StampaFidelityCards.rpt is used here. The 0000 file above is used only with
                    ' precision on.
                    Case ElriTor.Values.Report.GestioneFidelityCards, ElriTor.Values.Report.STAMPAFIDELITYCARDS
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\" & "StampaFidelityCards.rpt"
                        _report.Load(path)
                    ' This is the same eight-way choice as in the precision-on branch, with file
                    ' names lacking 0000. For example, True and 3 give
                    ' PassaggiFidelityTIPOCliente.rpt.
                    Case ElriTor.Values.Report.SaldoFidelity
                        If _is_tipologia_cliente = True Then
                            If _filtri_cliente = 1 Then
                                path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\" & "ResiduiFidelityTIPOCliente.rpt"
                            ElseIf _filtri_cliente = 2 Then
                                path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\" & "RicaricheFidelityTIPOCliente.rpt"
                            ElseIf _filtri_cliente = 3 Then
                                path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\" & "PassaggiFidelityTIPOCliente.rpt"
                            Else
                                path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\" & "VenditeConFidelityDiUnTIPOCliente.rpt"
                            End If
                        Else
                            ' For example, False and 1 give ResiduiFidelityCliente.rpt.
                            If _filtri_cliente = 1 Then
                                path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\" & "ResiduiFidelityCliente.rpt"
                            ElseIf _filtri_cliente = 2 Then
                                path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\" & "RicaricheFidelityCliente.rpt"
                            ElseIf _filtri_cliente = 3 Then
                                path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\" & "PassaggiFidelityCliente.rpt"
                            Else
                                path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\" & "VenditeConFidelityDiUnCliente.rpt"
                            End If
                        End If
                        _report.Load(path)
                    Case ElriTor.Values.Report.SaldoFideCards
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/stampeFidelity/@path") & "\" & "MovimentiConFidelityDiUnCliente.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.VenditeCatSuddiviseDinamicamente
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/reporttemplates/@path") & "\" & "VenditeSuddiviseDinamicamente.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.AttestatoVenditaDettagliato
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/attestatiemessi/@path") & "\" & "StampaAttestatoVenditaDettagliato.rpt"
                        _report.Load(path)
                    Case ElriTor.Values.Report.AttestatoVenditaSemplificato
                        path = ElriTor.AppParameters.Path & _handFileXmlApp.GetValue("//pathReports/attestatiemessi/@path") & "\" & "StampaAttestatoVenditaSemplificato.rpt"
                        _report.Load(path)
                    ' This case is empty here too, so with either setting CaricoMissioneEsterno
                    ' reaches the binding step with no template loaded by this call.
                    Case ElriTor.Values.Report.CaricoMissioneEsterno
                End Select
            End If

            ' The dataset is bound only after Load. Loading a template replaces the document
            ' definition, so binding earlier would not apply to the template being shown.
            _report.SetDataSource(_dsMivoDor)
            ' The viewer gets the document before logon, parameters and export. Those later steps
            ' work on the same _report object the viewer already holds.
            crptViewer.ReportSource() = _report
            ' Logon comes after the data source and before ParametersConfigure, EseguiProcedura
            ' and ExportReport. Those run in this fixed order, and export is the last report step.
            ConnectToDatabase()


            ' An exception from ParametersConfigure, EseguiProcedura or ExportReport skips the
            ' remaining steps and the memory cleanup, and ends in the Catch below.
            ParametersConfigure()


            ' EseguiProcedura runs only after the parameters are applied. It is never reached when
            ' the template failed to load, because the exception from Load leaves the Try first.
            EseguiProcedura()
            ' Every run that gets past EseguiProcedura calls ExportReport. The viewer was given
            ' the report earlier, before the export.
            ExportReport()

            ' PULIZIA MEMORIA 
            Dim resultClearMemory As Short
            ' resultClearMemory starts at 0. Any non-zero value left after CleanGC is raised as
            ' ERROR_CLEAR_HM, so a cleanup failure is reported through the same catch as load or
            ' export errors.
            CleanGC(resultClearMemory)
            ' This check runs only when every earlier step succeeded. CleanGC is not called after
            ' an exception.
            If resultClearMemory <> NESSUN_ERRORE Then

                ' The message shown is the ERROR_CLEAR_HM text. The actual value left in
                ' resultClearMemory is not included in it.
                Throw New Exception(ElriTor.Libreria_Impostazioni.ERROR_CLEAR_HM)
            End If

        Catch ex As Exception

            ' Every failure in caricaForm ends here, including a template file missing at the
            ' built path. The error is traced with the global error root and mode, then shown to
            ' the user. The method still returns normally, so the caller gets no exception.
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Hands the four stored connection fields to the report in the order the engine expects: user,
    ''' password, server, database. They must be filled before caricaForm, because logon happens
    ''' after the template is loaded and bound.
    ''' </summary>
    Private Sub ConnectToDatabase()

        ' The four fields are read at the moment of this call, so changing them after caricaForm
        ' has returned affects only the next report.
        _report.SetDatabaseLogon(_uid, _pwd, _server, _database)
    End Sub

#End Region

End Class
