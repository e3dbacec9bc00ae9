Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_GET_U88_PATENTINO() As SP_GET_U88_PATENTINODataTable
        Get
            Return Me.tableSP_GET_U88_PATENTINO
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_GET_DDT_EMESSI() As SP_GET_DDT_EMESSIDataTable
        Get
            Return Me.tableSP_GET_DDT_EMESSI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_GET_FATTURA_EMESSA() As SP_GET_FATTURA_EMESSADataTable
        Get
            Return Me.tableSP_GET_FATTURA_EMESSA
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_GET_RICEVUTA_FISCALE() As SP_GET_RICEVUTA_FISCALEDataTable
        Get
            Return Me.tableSP_GET_RICEVUTA_FISCALE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_READ_FATTURA_DIFFERITA() As SP_READ_FATTURA_DIFFERITADataTable
        Get
            Return Me.tableSP_READ_FATTURA_DIFFERITA
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE() As SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONEDataTable
        Get
            Return Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE() As SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONEDataTable
        Get
            Return Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_READ_ORDINI_ESTERNI_IN_EVASIONE() As SP_READ_ORDINI_ESTERNI_IN_EVASIONEDataTable
        Get
            Return Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_READ_ORDINI_ESTERNI_DA_SALDARE() As SP_READ_ORDINI_ESTERNI_DA_SALDAREDataTable
        Get
            Return Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_READ_ORDINI_INTERNI_IN_COMPILAZIONE() As SP_READ_ORDINI_INTERNI_IN_COMPILAZIONEDataTable
        Get
            Return Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_READ_ORDINI_INTERNI_IN_SPEDIZIONE() As SP_READ_ORDINI_INTERNI_IN_SPEDIZIONEDataTable
        Get
            Return Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_READ_ORDINI_INTERNI_IN_EVASIONE() As SP_READ_ORDINI_INTERNI_IN_EVASIONEDataTable
        Get
            Return Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_READ_ORDINI_INTERNI_DA_SALDARE() As SP_READ_ORDINI_INTERNI_DA_SALDAREDataTable
        Get
            Return Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_READ_FOR_FATTURAZIONE_BUONIPASTO() As SP_READ_FOR_FATTURAZIONE_BUONIPASTODataTable
        Get
            Return Me.tableSP_READ_FOR_FATTURAZIONE_BUONIPASTO
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_READ_OPERATORI_INGRESSIUSCITE() As SP_READ_OPERATORI_INGRESSIUSCITEDataTable
        Get
            Return Me.tableSP_READ_OPERATORI_INGRESSIUSCITE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_GET_DDT() As SP_GET_DDTDataTable
        Get
            Return Me.tableSP_GET_DDT
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_REPORT_ANAGRAFICA_CONFEZIONI() As SP_REPORT_ANAGRAFICA_CONFEZIONIDataTable
        Get
            Return Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_REPORT_ANAGRAFICA_MARCHE() As SP_REPORT_ANAGRAFICA_MARCHEDataTable
        Get
            Return Me.tableSP_REPORT_ANAGRAFICA_MARCHE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_REPORT_ANAGRAFICA_BANCHE() As SP_REPORT_ANAGRAFICA_BANCHEDataTable
        Get
            Return Me.tableSP_REPORT_ANAGRAFICA_BANCHE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_REPORT_ANAGRAFICA_AGENZIE() As SP_REPORT_ANAGRAFICA_AGENZIEDataTable
        Get
            Return Me.tableSP_REPORT_ANAGRAFICA_AGENZIE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_REPORT_ANAGRAFICA_FORNITORI() As SP_REPORT_ANAGRAFICA_FORNITORIDataTable
        Get
            Return Me.tableSP_REPORT_ANAGRAFICA_FORNITORI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_REPORT_ANAGRAFICA_CATEGORIE() As SP_REPORT_ANAGRAFICA_CATEGORIEDataTable
        Get
            Return Me.tableSP_REPORT_ANAGRAFICA_CATEGORIE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_REPORT_ANAGRAFICA_GRUPPI() As SP_REPORT_ANAGRAFICA_GRUPPIDataTable
        Get
            Return Me.tableSP_REPORT_ANAGRAFICA_GRUPPI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_REPORT_ANAGRAFICA_SETTORI() As SP_REPORT_ANAGRAFICA_SETTORIDataTable
        Get
            Return Me.tableSP_REPORT_ANAGRAFICA_SETTORI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_REPORT_ANAGRAFICA_VETTORI() As SP_REPORT_ANAGRAFICA_VETTORIDataTable
        Get
            Return Me.tableSP_REPORT_ANAGRAFICA_VETTORI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_REPORT_ANAGRAFICA_TURNI() As SP_REPORT_ANAGRAFICA_TURNIDataTable
        Get
            Return Me.tableSP_REPORT_ANAGRAFICA_TURNI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_REPORT_ANAGRAFICA_OPERATORI() As SP_REPORT_ANAGRAFICA_OPERATORIDataTable
        Get
            Return Me.tableSP_REPORT_ANAGRAFICA_OPERATORI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_REPORT_ANAGRAFICA_CLIENTI() As SP_REPORT_ANAGRAFICA_CLIENTIDataTable
        Get
            Return Me.tableSP_REPORT_ANAGRAFICA_CLIENTI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_REPORT_ANAGRAFICA_ARTICOLI() As SP_REPORT_ANAGRAFICA_ARTICOLIDataTable
        Get
            Return Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_REPORT_ANAGRAFICA_EMITTENTIBP() As SP_REPORT_ANAGRAFICA_EMITTENTIBPDataTable
        Get
            Return Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA() As SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLADataTable
        Get
            Return Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_READ_ORDINE_LOGISTA() As SP_READ_ORDINE_LOGISTADataTable
        Get
            Return Me.tableSP_READ_ORDINE_LOGISTA
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_STATISTICA_SUB_VENDITE_DETTAGLIATE() As SP_STATISTICA_SUB_VENDITE_DETTAGLIATEDataTable
        Get
            Return Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE() As SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATEDataTable
        Get
            Return Me.tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE() As SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATEDataTable
        Get
            Return Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_REPORT_STAMPA_FIDELITY() As SP_REPORT_STAMPA_FIDELITYDataTable
        Get
            Return Me.tableSP_REPORT_STAMPA_FIDELITY
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA() As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICADataTable
        Get
            Return Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_READ_ATTESTATO_VENDITA_DETTAGLIATO() As SP_READ_ATTESTATO_VENDITA_DETTAGLIATODataTable
        Get
            Return Me.tableSP_READ_ATTESTATO_VENDITA_DETTAGLIATO
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_READ_ATTESTATO_VENDITA_GENERALE() As SP_READ_ATTESTATO_VENDITA_GENERALEDataTable
        Get
            Return Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_READ_ATTESTATO_VENDITA_SEMPLIFICATO() As SP_READ_ATTESTATO_VENDITA_SEMPLIFICATODataTable
        Get
            Return Me.tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_READ_MOVIMENTI_GIACENZE() As SP_READ_MOVIMENTI_GIACENZEDataTable
        Get
            Return Me.tableSP_READ_MOVIMENTI_GIACENZE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE() As SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATEDataTable
        Get
            Return Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_STAT_VENDITE_WITH_FIDELITY() As SP_STAT_VENDITE_WITH_FIDELITYDataTable
        Get
            Return Me.tableSP_STAT_VENDITE_WITH_FIDELITY
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_STAT_FIDELITY_BY_CLIENTE() As SP_STAT_FIDELITY_BY_CLIENTEDataTable
        Get
            Return Me.tableSP_STAT_FIDELITY_BY_CLIENTE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE() As SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTEDataTable
        Get
            Return Me.tableSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE() As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATEDataTable
        Get
            Return Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_READ_GIACENZE() As SP_READ_GIACENZEDataTable
        Get
            Return Me.tableSP_READ_GIACENZE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICA() As SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICADataTable
        Get
            Return Me.tableSP_SELECT_SUDDIVISORI_STATISTICA_DINAMICA
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE() As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATEDataTable
        Get
            Return Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE() As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATEDataTable
        Get
            Return Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_READ_U88_DATAFAX() As SP_READ_U88_DATAFAXDataTable
        Get
            Return Me.tableSP_READ_U88_DATAFAX
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE() As SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATEDataTable
        Get
            Return Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As MIVODORDataSet = CType(MyBase.Clone,MIVODORDataSet)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
End Class
