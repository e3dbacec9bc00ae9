Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXml(reader)
            If (Not (ds.Tables("SP_READ_ORDINE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_READ_ORDINEDataTable(ds.Tables("SP_READ_ORDINE")))
            End If
            If (Not (ds.Tables("SP_GET_CARTA_VALORI_EMESSA")) Is Nothing) Then
                MyBase.Tables.Add(New SP_GET_CARTA_VALORI_EMESSADataTable(ds.Tables("SP_GET_CARTA_VALORI_EMESSA")))
            End If
            If (Not (ds.Tables("SP_GET_U88_PATENTINO")) Is Nothing) Then
                MyBase.Tables.Add(New SP_GET_U88_PATENTINODataTable(ds.Tables("SP_GET_U88_PATENTINO")))
            End If
            If (Not (ds.Tables("SP_GET_DDT_EMESSI")) Is Nothing) Then
                MyBase.Tables.Add(New SP_GET_DDT_EMESSIDataTable(ds.Tables("SP_GET_DDT_EMESSI")))
            End If
            If (Not (ds.Tables("SP_GET_FATTURA_EMESSA")) Is Nothing) Then
                MyBase.Tables.Add(New SP_GET_FATTURA_EMESSADataTable(ds.Tables("SP_GET_FATTURA_EMESSA")))
            End If
            If (Not (ds.Tables("SP_GET_RICEVUTA_FISCALE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_GET_RICEVUTA_FISCALEDataTable(ds.Tables("SP_GET_RICEVUTA_FISCALE")))
            End If
            If (Not (ds.Tables("SP_READ_FATTURA_DIFFERITA")) Is Nothing) Then
                MyBase.Tables.Add(New SP_READ_FATTURA_DIFFERITADataTable(ds.Tables("SP_READ_FATTURA_DIFFERITA")))
            End If
            If (Not (ds.Tables("SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONEDataTable(ds.Tables("SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE")))
            End If
            If (Not (ds.Tables("SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONEDataTable(ds.Tables("SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE")))
            End If
            If (Not (ds.Tables("SP_READ_ORDINI_ESTERNI_IN_EVASIONE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_READ_ORDINI_ESTERNI_IN_EVASIONEDataTable(ds.Tables("SP_READ_ORDINI_ESTERNI_IN_EVASIONE")))
            End If
            If (Not (ds.Tables("SP_READ_ORDINI_ESTERNI_DA_SALDARE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_READ_ORDINI_ESTERNI_DA_SALDAREDataTable(ds.Tables("SP_READ_ORDINI_ESTERNI_DA_SALDARE")))
            End If
            If (Not (ds.Tables("SP_READ_ORDINI_INTERNI_IN_COMPILAZIONE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_READ_ORDINI_INTERNI_IN_COMPILAZIONEDataTable(ds.Tables("SP_READ_ORDINI_INTERNI_IN_COMPILAZIONE")))
            End If
            If (Not (ds.Tables("SP_READ_ORDINI_INTERNI_IN_SPEDIZIONE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_READ_ORDINI_INTERNI_IN_SPEDIZIONEDataTable(ds.Tables("SP_READ_ORDINI_INTERNI_IN_SPEDIZIONE")))
            End If
            If (Not (ds.Tables("SP_READ_ORDINI_INTERNI_IN_EVASIONE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_READ_ORDINI_INTERNI_IN_EVASIONEDataTable(ds.Tables("SP_READ_ORDINI_INTERNI_IN_EVASIONE")))
            End If
            If (Not (ds.Tables("SP_READ_ORDINI_INTERNI_DA_SALDARE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_READ_ORDINI_INTERNI_DA_SALDAREDataTable(ds.Tables("SP_READ_ORDINI_INTERNI_DA_SALDARE")))
            End If
            If (Not (ds.Tables("SP_READ_FOR_FATTURAZIONE_BUONIPASTO")) Is Nothing) Then
                MyBase.Tables.Add(New SP_READ_FOR_FATTURAZIONE_BUONIPASTODataTable(ds.Tables("SP_READ_FOR_FATTURAZIONE_BUONIPASTO")))
            End If
            If (Not (ds.Tables("SP_READ_OPERATORI_INGRESSIUSCITE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_READ_OPERATORI_INGRESSIUSCITEDataTable(ds.Tables("SP_READ_OPERATORI_INGRESSIUSCITE")))
            End If
            If (Not (ds.Tables("SP_GET_DDT")) Is Nothing) Then
                MyBase.Tables.Add(New SP_GET_DDTDataTable(ds.Tables("SP_GET_DDT")))
            End If
            If (Not (ds.Tables("SP_REPORT_ANAGRAFICA_CONFEZIONI")) Is Nothing) Then
                MyBase.Tables.Add(New SP_REPORT_ANAGRAFICA_CONFEZIONIDataTable(ds.Tables("SP_REPORT_ANAGRAFICA_CONFEZIONI")))
            End If
            If (Not (ds.Tables("SP_REPORT_ANAGRAFICA_MARCHE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_REPORT_ANAGRAFICA_MARCHEDataTable(ds.Tables("SP_REPORT_ANAGRAFICA_MARCHE")))
            End If
            If (Not (ds.Tables("SP_REPORT_ANAGRAFICA_BANCHE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_REPORT_ANAGRAFICA_BANCHEDataTable(ds.Tables("SP_REPORT_ANAGRAFICA_BANCHE")))
            End If
            If (Not (ds.Tables("SP_REPORT_ANAGRAFICA_AGENZIE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_REPORT_ANAGRAFICA_AGENZIEDataTable(ds.Tables("SP_REPORT_ANAGRAFICA_AGENZIE")))
            End If
            If (Not (ds.Tables("SP_REPORT_ANAGRAFICA_FORNITORI")) Is Nothing) Then
                MyBase.Tables.Add(New SP_REPORT_ANAGRAFICA_FORNITORIDataTable(ds.Tables("SP_REPORT_ANAGRAFICA_FORNITORI")))
            End If
            If (Not (ds.Tables("SP_REPORT_ANAGRAFICA_CATEGORIE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_REPORT_ANAGRAFICA_CATEGORIEDataTable(ds.Tables("SP_REPORT_ANAGRAFICA_CATEGORIE")))
            End If
            If (Not (ds.Tables("SP_REPORT_ANAGRAFICA_GRUPPI")) Is Nothing) Then
                MyBase.Tables.Add(New SP_REPORT_ANAGRAFICA_GRUPPIDataTable(ds.Tables("SP_REPORT_ANAGRAFICA_GRUPPI")))
            End If
            If (Not (ds.Tables("SP_REPORT_ANAGRAFICA_SETTORI")) Is Nothing) Then
                MyBase.Tables.Add(New SP_REPORT_ANAGRAFICA_SETTORIDataTable(ds.Tables("SP_REPORT_ANAGRAFICA_SETTORI")))
            End If
            If (Not (ds.Tables("SP_REPORT_ANAGRAFICA_VETTORI")) Is Nothing) Then
                MyBase.Tables.Add(New SP_REPORT_ANAGRAFICA_VETTORIDataTable(ds.Tables("SP_REPORT_ANAGRAFICA_VETTORI")))
            End If
            If (Not (ds.Tables("SP_REPORT_ANAGRAFICA_TURNI")) Is Nothing) Then
                MyBase.Tables.Add(New SP_REPORT_ANAGRAFICA_TURNIDataTable(ds.Tables("SP_REPORT_ANAGRAFICA_TURNI")))
            End If
            If (Not (ds.Tables("SP_REPORT_ANAGRAFICA_OPERATORI")) Is Nothing) Then
                MyBase.Tables.Add(New SP_REPORT_ANAGRAFICA_OPERATORIDataTable(ds.Tables("SP_REPORT_ANAGRAFICA_OPERATORI")))
            End If
            If (Not (ds.Tables("SP_REPORT_ANAGRAFICA_CLIENTI")) Is Nothing) Then
                MyBase.Tables.Add(New SP_REPORT_ANAGRAFICA_CLIENTIDataTable(ds.Tables("SP_REPORT_ANAGRAFICA_CLIENTI")))
            End If
            If (Not (ds.Tables("SP_REPORT_ANAGRAFICA_ARTICOLI")) Is Nothing) Then
                MyBase.Tables.Add(New SP_REPORT_ANAGRAFICA_ARTICOLIDataTable(ds.Tables("SP_REPORT_ANAGRAFICA_ARTICOLI")))
            End If
            If (Not (ds.Tables("SP_REPORT_ANAGRAFICA_EMITTENTIBP")) Is Nothing) Then
                MyBase.Tables.Add(New SP_REPORT_ANAGRAFICA_EMITTENTIBPDataTable(ds.Tables("SP_REPORT_ANAGRAFICA_EMITTENTIBP")))
            End If
            If (Not (ds.Tables("SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA")) Is Nothing) Then
                MyBase.Tables.Add(New SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLADataTable(ds.Tables("SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA")))
            End If
            If (Not (ds.Tables("SP_READ_ORDINE_LOGISTA")) Is Nothing) Then
                MyBase.Tables.Add(New SP_READ_ORDINE_LOGISTADataTable(ds.Tables("SP_READ_ORDINE_LOGISTA")))
            End If
            If (Not (ds.Tables("SP_STATISTICA_SUB_VENDITE_DETTAGLIATE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_STATISTICA_SUB_VENDITE_DETTAGLIATEDataTable(ds.Tables("SP_STATISTICA_SUB_VENDITE_DETTAGLIATE")))
            End If
            If (Not (ds.Tables("SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATEDataTable(ds.Tables("SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE")))
            End If
            If (Not (ds.Tables("SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATEDataTable(ds.Tables("SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE")))
            End If
            If (Not (ds.Tables("SP_REPORT_STAMPA_FIDELITY")) Is Nothing) Then
                MyBase.Tables.Add(New SP_REPORT_STAMPA_FIDELITYDataTable(ds.Tables("SP_REPORT_STAMPA_FIDELITY")))
            End If
            If (Not (ds.Tables("SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA")) Is Nothing) Then
                MyBase.Tables.Add(New SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICADataTable(ds.Tables("SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA")))
            End If
            If (Not (ds.Tables("SP_READ_ATTESTATO_VENDITA_DETTAGLIATO")) Is Nothing) Then
                MyBase.Tables.Add(New SP_READ_ATTESTATO_VENDITA_DETTAGLIATODataTable(ds.Tables("SP_READ_ATTESTATO_VENDITA_DETTAGLIATO")))
            End If
            If (Not (ds.Tables("SP_READ_ATTESTATO_VENDITA_GENERALE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_READ_ATTESTATO_VENDITA_GENERALEDataTable(ds.Tables("SP_READ_ATTESTATO_VENDITA_GENERALE")))
            End If
            If (Not (ds.Tables("SP_READ_ATTESTATO_VENDITA_SEMPLIFICATO")) Is Nothing) Then
                MyBase.Tables.Add(New SP_READ_ATTESTATO_VENDITA_SEMPLIFICATODataTable(ds.Tables("SP_READ_ATTESTATO_VENDITA_SEMPLIFICATO")))
            End If
            If (Not (ds.Tables("SP_READ_MOVIMENTI_GIACENZE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_READ_MOVIMENTI_GIACENZEDataTable(ds.Tables("SP_READ_MOVIMENTI_GIACENZE")))
            End If
            If (Not (ds.Tables("SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATEDataTable(ds.Tables("SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE")))
            End If
            If (Not (ds.Tables("SP_STAT_VENDITE_WITH_FIDELITY")) Is Nothing) Then
                MyBase.Tables.Add(New SP_STAT_VENDITE_WITH_FIDELITYDataTable(ds.Tables("SP_STAT_VENDITE_WITH_FIDELITY")))
            End If
            If (Not (ds.Tables("SP_STAT_FIDELITY_BY_CLIENTE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_STAT_FIDELITY_BY_CLIENTEDataTable(ds.Tables("SP_STAT_FIDELITY_BY_CLIENTE")))
            End If
            If (Not (ds.Tables("SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTEDataTable(ds.Tables("SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE")))
            End If
            If (Not (ds.Tables("SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATEDataTable(ds.Tables("SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE")))
            End If
            If (Not (ds.Tables("SP_READ_GIACENZE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_READ_GIACENZEDataTable(ds.Tables("SP_READ_GIACENZE")))
            End If
            If (Not (ds.Tables("SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICA")) Is Nothing) Then
                MyBase.Tables.Add(New SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICADataTable(ds.Tables("SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICA")))
            End If
            If (Not (ds.Tables("SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATEDataTable(ds.Tables("SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE")))
            End If
            If (Not (ds.Tables("SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATEDataTable(ds.Tables("SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE")))
            End If
            If (Not (ds.Tables("SP_READ_U88_DATAFAX")) Is Nothing) Then
                MyBase.Tables.Add(New SP_READ_U88_DATAFAXDataTable(ds.Tables("SP_READ_U88_DATAFAX")))
            End If
            If (Not (ds.Tables("SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATEDataTable(ds.Tables("SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
End Class
