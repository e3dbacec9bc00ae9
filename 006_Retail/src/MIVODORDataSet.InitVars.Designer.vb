Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableSP_READ_ORDINE = CType(MyBase.Tables("SP_READ_ORDINE"),SP_READ_ORDINEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_READ_ORDINE) Is Nothing) Then
                Me.tableSP_READ_ORDINE.InitVars
            End If
        End If
        Me.tableSP_GET_CARTA_VALORI_EMESSA = CType(MyBase.Tables("SP_GET_CARTA_VALORI_EMESSA"),SP_GET_CARTA_VALORI_EMESSADataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_GET_CARTA_VALORI_EMESSA) Is Nothing) Then
                Me.tableSP_GET_CARTA_VALORI_EMESSA.InitVars
            End If
        End If
        Me.tableSP_GET_U88_PATENTINO = CType(MyBase.Tables("SP_GET_U88_PATENTINO"),SP_GET_U88_PATENTINODataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_GET_U88_PATENTINO) Is Nothing) Then
                Me.tableSP_GET_U88_PATENTINO.InitVars
            End If
        End If
        Me.tableSP_GET_DDT_EMESSI = CType(MyBase.Tables("SP_GET_DDT_EMESSI"),SP_GET_DDT_EMESSIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_GET_DDT_EMESSI) Is Nothing) Then
                Me.tableSP_GET_DDT_EMESSI.InitVars
            End If
        End If
        Me.tableSP_GET_FATTURA_EMESSA = CType(MyBase.Tables("SP_GET_FATTURA_EMESSA"),SP_GET_FATTURA_EMESSADataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_GET_FATTURA_EMESSA) Is Nothing) Then
                Me.tableSP_GET_FATTURA_EMESSA.InitVars
            End If
        End If
        Me.tableSP_GET_RICEVUTA_FISCALE = CType(MyBase.Tables("SP_GET_RICEVUTA_FISCALE"),SP_GET_RICEVUTA_FISCALEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_GET_RICEVUTA_FISCALE) Is Nothing) Then
                Me.tableSP_GET_RICEVUTA_FISCALE.InitVars
            End If
        End If
        Me.tableSP_READ_FATTURA_DIFFERITA = CType(MyBase.Tables("SP_READ_FATTURA_DIFFERITA"),SP_READ_FATTURA_DIFFERITADataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_READ_FATTURA_DIFFERITA) Is Nothing) Then
                Me.tableSP_READ_FATTURA_DIFFERITA.InitVars
            End If
        End If
        Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE = CType(MyBase.Tables("SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE"),SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE) Is Nothing) Then
                Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.InitVars
            End If
        End If
        Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE = CType(MyBase.Tables("SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE"),SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE) Is Nothing) Then
                Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE.InitVars
            End If
        End If
        Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE = CType(MyBase.Tables("SP_READ_ORDINI_ESTERNI_IN_EVASIONE"),SP_READ_ORDINI_ESTERNI_IN_EVASIONEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE) Is Nothing) Then
                Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE.InitVars
            End If
        End If
        Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE = CType(MyBase.Tables("SP_READ_ORDINI_ESTERNI_DA_SALDARE"),SP_READ_ORDINI_ESTERNI_DA_SALDAREDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE) Is Nothing) Then
                Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE.InitVars
            End If
        End If
        Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE = CType(MyBase.Tables("SP_READ_ORDINI_INTERNI_IN_COMPILAZIONE"),SP_READ_ORDINI_INTERNI_IN_COMPILAZIONEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE) Is Nothing) Then
                Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE.InitVars
            End If
        End If
        Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE = CType(MyBase.Tables("SP_READ_ORDINI_INTERNI_IN_SPEDIZIONE"),SP_READ_ORDINI_INTERNI_IN_SPEDIZIONEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE) Is Nothing) Then
                Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE.InitVars
            End If
        End If
        Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE = CType(MyBase.Tables("SP_READ_ORDINI_INTERNI_IN_EVASIONE"),SP_READ_ORDINI_INTERNI_IN_EVASIONEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE) Is Nothing) Then
                Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE.InitVars
            End If
        End If
        Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE = CType(MyBase.Tables("SP_READ_ORDINI_INTERNI_DA_SALDARE"),SP_READ_ORDINI_INTERNI_DA_SALDAREDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE) Is Nothing) Then
                Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE.InitVars
            End If
        End If
        Me.tableSP_READ_FOR_FATTURAZIONE_BUONIPASTO = CType(MyBase.Tables("SP_READ_FOR_FATTURAZIONE_BUONIPASTO"),SP_READ_FOR_FATTURAZIONE_BUONIPASTODataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_READ_FOR_FATTURAZIONE_BUONIPASTO) Is Nothing) Then
                Me.tableSP_READ_FOR_FATTURAZIONE_BUONIPASTO.InitVars
            End If
        End If
        Me.tableSP_READ_OPERATORI_INGRESSIUSCITE = CType(MyBase.Tables("SP_READ_OPERATORI_INGRESSIUSCITE"),SP_READ_OPERATORI_INGRESSIUSCITEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_READ_OPERATORI_INGRESSIUSCITE) Is Nothing) Then
                Me.tableSP_READ_OPERATORI_INGRESSIUSCITE.InitVars
            End If
        End If
        Me.tableSP_GET_DDT = CType(MyBase.Tables("SP_GET_DDT"),SP_GET_DDTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_GET_DDT) Is Nothing) Then
                Me.tableSP_GET_DDT.InitVars
            End If
        End If
        Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI = CType(MyBase.Tables("SP_REPORT_ANAGRAFICA_CONFEZIONI"),SP_REPORT_ANAGRAFICA_CONFEZIONIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI) Is Nothing) Then
                Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI.InitVars
            End If
        End If
        Me.tableSP_REPORT_ANAGRAFICA_MARCHE = CType(MyBase.Tables("SP_REPORT_ANAGRAFICA_MARCHE"),SP_REPORT_ANAGRAFICA_MARCHEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_REPORT_ANAGRAFICA_MARCHE) Is Nothing) Then
                Me.tableSP_REPORT_ANAGRAFICA_MARCHE.InitVars
            End If
        End If
        Me.tableSP_REPORT_ANAGRAFICA_BANCHE = CType(MyBase.Tables("SP_REPORT_ANAGRAFICA_BANCHE"),SP_REPORT_ANAGRAFICA_BANCHEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_REPORT_ANAGRAFICA_BANCHE) Is Nothing) Then
                Me.tableSP_REPORT_ANAGRAFICA_BANCHE.InitVars
            End If
        End If
        Me.tableSP_REPORT_ANAGRAFICA_AGENZIE = CType(MyBase.Tables("SP_REPORT_ANAGRAFICA_AGENZIE"),SP_REPORT_ANAGRAFICA_AGENZIEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_REPORT_ANAGRAFICA_AGENZIE) Is Nothing) Then
                Me.tableSP_REPORT_ANAGRAFICA_AGENZIE.InitVars
            End If
        End If
        Me.tableSP_REPORT_ANAGRAFICA_FORNITORI = CType(MyBase.Tables("SP_REPORT_ANAGRAFICA_FORNITORI"),SP_REPORT_ANAGRAFICA_FORNITORIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_REPORT_ANAGRAFICA_FORNITORI) Is Nothing) Then
                Me.tableSP_REPORT_ANAGRAFICA_FORNITORI.InitVars
            End If
        End If
        Me.tableSP_REPORT_ANAGRAFICA_CATEGORIE = CType(MyBase.Tables("SP_REPORT_ANAGRAFICA_CATEGORIE"),SP_REPORT_ANAGRAFICA_CATEGORIEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_REPORT_ANAGRAFICA_CATEGORIE) Is Nothing) Then
                Me.tableSP_REPORT_ANAGRAFICA_CATEGORIE.InitVars
            End If
        End If
        Me.tableSP_REPORT_ANAGRAFICA_GRUPPI = CType(MyBase.Tables("SP_REPORT_ANAGRAFICA_GRUPPI"),SP_REPORT_ANAGRAFICA_GRUPPIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_REPORT_ANAGRAFICA_GRUPPI) Is Nothing) Then
                Me.tableSP_REPORT_ANAGRAFICA_GRUPPI.InitVars
            End If
        End If
        Me.tableSP_REPORT_ANAGRAFICA_SETTORI = CType(MyBase.Tables("SP_REPORT_ANAGRAFICA_SETTORI"),SP_REPORT_ANAGRAFICA_SETTORIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_REPORT_ANAGRAFICA_SETTORI) Is Nothing) Then
                Me.tableSP_REPORT_ANAGRAFICA_SETTORI.InitVars
            End If
        End If
        Me.tableSP_REPORT_ANAGRAFICA_VETTORI = CType(MyBase.Tables("SP_REPORT_ANAGRAFICA_VETTORI"),SP_REPORT_ANAGRAFICA_VETTORIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_REPORT_ANAGRAFICA_VETTORI) Is Nothing) Then
                Me.tableSP_REPORT_ANAGRAFICA_VETTORI.InitVars
            End If
        End If
        Me.tableSP_REPORT_ANAGRAFICA_TURNI = CType(MyBase.Tables("SP_REPORT_ANAGRAFICA_TURNI"),SP_REPORT_ANAGRAFICA_TURNIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_REPORT_ANAGRAFICA_TURNI) Is Nothing) Then
                Me.tableSP_REPORT_ANAGRAFICA_TURNI.InitVars
            End If
        End If
        Me.tableSP_REPORT_ANAGRAFICA_OPERATORI = CType(MyBase.Tables("SP_REPORT_ANAGRAFICA_OPERATORI"),SP_REPORT_ANAGRAFICA_OPERATORIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_REPORT_ANAGRAFICA_OPERATORI) Is Nothing) Then
                Me.tableSP_REPORT_ANAGRAFICA_OPERATORI.InitVars
            End If
        End If
        Me.tableSP_REPORT_ANAGRAFICA_CLIENTI = CType(MyBase.Tables("SP_REPORT_ANAGRAFICA_CLIENTI"),SP_REPORT_ANAGRAFICA_CLIENTIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_REPORT_ANAGRAFICA_CLIENTI) Is Nothing) Then
                Me.tableSP_REPORT_ANAGRAFICA_CLIENTI.InitVars
            End If
        End If
        Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI = CType(MyBase.Tables("SP_REPORT_ANAGRAFICA_ARTICOLI"),SP_REPORT_ANAGRAFICA_ARTICOLIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI) Is Nothing) Then
                Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI.InitVars
            End If
        End If
        Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP = CType(MyBase.Tables("SP_REPORT_ANAGRAFICA_EMITTENTIBP"),SP_REPORT_ANAGRAFICA_EMITTENTIBPDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP) Is Nothing) Then
                Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP.InitVars
            End If
        End If
        Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA = CType(MyBase.Tables("SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA"),SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLADataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA) Is Nothing) Then
                Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA.InitVars
            End If
        End If
        Me.tableSP_READ_ORDINE_LOGISTA = CType(MyBase.Tables("SP_READ_ORDINE_LOGISTA"),SP_READ_ORDINE_LOGISTADataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_READ_ORDINE_LOGISTA) Is Nothing) Then
                Me.tableSP_READ_ORDINE_LOGISTA.InitVars
            End If
        End If
        Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE = CType(MyBase.Tables("SP_STATISTICA_SUB_VENDITE_DETTAGLIATE"),SP_STATISTICA_SUB_VENDITE_DETTAGLIATEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE) Is Nothing) Then
                Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE.InitVars
            End If
        End If
        Me.tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE = CType(MyBase.Tables("SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE"),SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE) Is Nothing) Then
                Me.tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE.InitVars
            End If
        End If
        Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE = CType(MyBase.Tables("SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE"),SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE) Is Nothing) Then
                Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE.InitVars
            End If
        End If
        Me.tableSP_REPORT_STAMPA_FIDELITY = CType(MyBase.Tables("SP_REPORT_STAMPA_FIDELITY"),SP_REPORT_STAMPA_FIDELITYDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_REPORT_STAMPA_FIDELITY) Is Nothing) Then
                Me.tableSP_REPORT_STAMPA_FIDELITY.InitVars
            End If
        End If
        Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA = CType(MyBase.Tables("SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA"),SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICADataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA) Is Nothing) Then
                Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA.InitVars
            End If
        End If
        Me.tableSP_READ_ATTESTATO_VENDITA_DETTAGLIATO = CType(MyBase.Tables("SP_READ_ATTESTATO_VENDITA_DETTAGLIATO"),SP_READ_ATTESTATO_VENDITA_DETTAGLIATODataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_READ_ATTESTATO_VENDITA_DETTAGLIATO) Is Nothing) Then
                Me.tableSP_READ_ATTESTATO_VENDITA_DETTAGLIATO.InitVars
            End If
        End If
        Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE = CType(MyBase.Tables("SP_READ_ATTESTATO_VENDITA_GENERALE"),SP_READ_ATTESTATO_VENDITA_GENERALEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE) Is Nothing) Then
                Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE.InitVars
            End If
        End If
        Me.tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO = CType(MyBase.Tables("SP_READ_ATTESTATO_VENDITA_SEMPLIFICATO"),SP_READ_ATTESTATO_VENDITA_SEMPLIFICATODataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO) Is Nothing) Then
                Me.tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO.InitVars
            End If
        End If
        Me.tableSP_READ_MOVIMENTI_GIACENZE = CType(MyBase.Tables("SP_READ_MOVIMENTI_GIACENZE"),SP_READ_MOVIMENTI_GIACENZEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_READ_MOVIMENTI_GIACENZE) Is Nothing) Then
                Me.tableSP_READ_MOVIMENTI_GIACENZE.InitVars
            End If
        End If
        Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE = CType(MyBase.Tables("SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE"),SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE) Is Nothing) Then
                Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE.InitVars
            End If
        End If
        Me.tableSP_STAT_VENDITE_WITH_FIDELITY = CType(MyBase.Tables("SP_STAT_VENDITE_WITH_FIDELITY"),SP_STAT_VENDITE_WITH_FIDELITYDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_STAT_VENDITE_WITH_FIDELITY) Is Nothing) Then
                Me.tableSP_STAT_VENDITE_WITH_FIDELITY.InitVars
            End If
        End If
        Me.tableSP_STAT_FIDELITY_BY_CLIENTE = CType(MyBase.Tables("SP_STAT_FIDELITY_BY_CLIENTE"),SP_STAT_FIDELITY_BY_CLIENTEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_STAT_FIDELITY_BY_CLIENTE) Is Nothing) Then
                Me.tableSP_STAT_FIDELITY_BY_CLIENTE.InitVars
            End If
        End If
        Me.tableSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE = CType(MyBase.Tables("SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE"),SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE) Is Nothing) Then
                Me.tableSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE.InitVars
            End If
        End If
        Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE = CType(MyBase.Tables("SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE"),SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE) Is Nothing) Then
                Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.InitVars
            End If
        End If
        Me.tableSP_READ_GIACENZE = CType(MyBase.Tables("SP_READ_GIACENZE"),SP_READ_GIACENZEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_READ_GIACENZE) Is Nothing) Then
                Me.tableSP_READ_GIACENZE.InitVars
            End If
        End If
        Me.tableSP_SELECT_SUDDIVISORI_STATISTICA_DINAMICA = CType(MyBase.Tables("SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICA"),SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICADataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_SELECT_SUDDIVISORI_STATISTICA_DINAMICA) Is Nothing) Then
                Me.tableSP_SELECT_SUDDIVISORI_STATISTICA_DINAMICA.InitVars
            End If
        End If
        Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE = CType(MyBase.Tables("SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE"),SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE) Is Nothing) Then
                Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE.InitVars
            End If
        End If
        Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE = CType(MyBase.Tables("SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE"),SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE) Is Nothing) Then
                Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE.InitVars
            End If
        End If
        Me.tableSP_READ_U88_DATAFAX = CType(MyBase.Tables("SP_READ_U88_DATAFAX"),SP_READ_U88_DATAFAXDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_READ_U88_DATAFAX) Is Nothing) Then
                Me.tableSP_READ_U88_DATAFAX.InitVars
            End If
        End If
        Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE = CType(MyBase.Tables("SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE"),SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE) Is Nothing) Then
                Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE.InitVars
            End If
        End If
    End Sub
    
End Class
