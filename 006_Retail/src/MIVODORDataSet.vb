'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.ComponentModel.ToolboxItem(True), _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"), _
 Global.System.Xml.Serialization.XmlRootAttribute("MIVODORDataSet"), _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' Holds the typed table that the SP_READ_ORDINE property hands out. Each private table field
    ''' below pairs one typed table class with a table name of the same text, and the deserializing
    ''' constructor looks up exactly that name in the incoming schema.
    ''' </summary>
    Private tableSP_READ_ORDINE As SP_READ_ORDINEDataTable

    ''' <summary>
    ''' Follows the same pattern as the field above. The SP_GET_CARTA_VALORI_EMESSA property returns
    ''' it unchanged, and on deserialization a typed table of this class is built only when the
    ''' schema carries a table named SP_GET_CARTA_VALORI_EMESSA.
    ''' </summary>
    Private tableSP_GET_CARTA_VALORI_EMESSA As SP_GET_CARTA_VALORI_EMESSADataTable

    Private tableSP_GET_U88_PATENTINO As SP_GET_U88_PATENTINODataTable

    ''' <summary>
    ''' This field is kept apart from the SP_GET_DDT field further down. The two names are separate
    ''' keys, so a serialized stream can carry either table, both or neither.
    ''' </summary>
    Private tableSP_GET_DDT_EMESSI As SP_GET_DDT_EMESSIDataTable

    Private tableSP_GET_FATTURA_EMESSA As SP_GET_FATTURA_EMESSADataTable

    Private tableSP_GET_RICEVUTA_FISCALE As SP_GET_RICEVUTA_FISCALEDataTable

    Private tableSP_READ_FATTURA_DIFFERITA As SP_READ_FATTURA_DIFFERITADataTable

    Private tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE As SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONEDataTable

    Private tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE As SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONEDataTable

    Private tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE As SP_READ_ORDINI_ESTERNI_IN_EVASIONEDataTable

    Private tableSP_READ_ORDINI_ESTERNI_DA_SALDARE As SP_READ_ORDINI_ESTERNI_DA_SALDAREDataTable

    Private tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE As SP_READ_ORDINI_INTERNI_IN_COMPILAZIONEDataTable

    Private tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE As SP_READ_ORDINI_INTERNI_IN_SPEDIZIONEDataTable

    Private tableSP_READ_ORDINI_INTERNI_IN_EVASIONE As SP_READ_ORDINI_INTERNI_IN_EVASIONEDataTable

    Private tableSP_READ_ORDINI_INTERNI_DA_SALDARE As SP_READ_ORDINI_INTERNI_DA_SALDAREDataTable

    Private tableSP_READ_FOR_FATTURAZIONE_BUONIPASTO As SP_READ_FOR_FATTURAZIONE_BUONIPASTODataTable

    Private tableSP_READ_OPERATORI_INGRESSIUSCITE As SP_READ_OPERATORI_INGRESSIUSCITEDataTable

    ''' <summary>
    ''' This field pairs with SP_GET_DDTDataTable, which is a different class from
    ''' SP_GET_DDT_EMESSIDataTable above. The two never stand in for each other, because every
    ''' lookup uses the exact table name.
    ''' </summary>
    Private tableSP_GET_DDT As SP_GET_DDTDataTable

    Private tableSP_REPORT_ANAGRAFICA_CONFEZIONI As SP_REPORT_ANAGRAFICA_CONFEZIONIDataTable

    Private tableSP_REPORT_ANAGRAFICA_MARCHE As SP_REPORT_ANAGRAFICA_MARCHEDataTable

    Private tableSP_REPORT_ANAGRAFICA_BANCHE As SP_REPORT_ANAGRAFICA_BANCHEDataTable

    Private tableSP_REPORT_ANAGRAFICA_AGENZIE As SP_REPORT_ANAGRAFICA_AGENZIEDataTable

    Private tableSP_REPORT_ANAGRAFICA_FORNITORI As SP_REPORT_ANAGRAFICA_FORNITORIDataTable

    Private tableSP_REPORT_ANAGRAFICA_CATEGORIE As SP_REPORT_ANAGRAFICA_CATEGORIEDataTable

    Private tableSP_REPORT_ANAGRAFICA_GRUPPI As SP_REPORT_ANAGRAFICA_GRUPPIDataTable

    Private tableSP_REPORT_ANAGRAFICA_SETTORI As SP_REPORT_ANAGRAFICA_SETTORIDataTable

    Private tableSP_REPORT_ANAGRAFICA_VETTORI As SP_REPORT_ANAGRAFICA_VETTORIDataTable

    Private tableSP_REPORT_ANAGRAFICA_TURNI As SP_REPORT_ANAGRAFICA_TURNIDataTable

    Private tableSP_REPORT_ANAGRAFICA_OPERATORI As SP_REPORT_ANAGRAFICA_OPERATORIDataTable

    Private tableSP_REPORT_ANAGRAFICA_CLIENTI As SP_REPORT_ANAGRAFICA_CLIENTIDataTable

    Private tableSP_REPORT_ANAGRAFICA_ARTICOLI As SP_REPORT_ANAGRAFICA_ARTICOLIDataTable

    Private tableSP_REPORT_ANAGRAFICA_EMITTENTIBP As SP_REPORT_ANAGRAFICA_EMITTENTIBPDataTable

    Private tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA As SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLADataTable

    Private tableSP_READ_ORDINE_LOGISTA As SP_READ_ORDINE_LOGISTADataTable

    Private tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE As SP_STATISTICA_SUB_VENDITE_DETTAGLIATEDataTable

    Private tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE As SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATEDataTable

    Private tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE As SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATEDataTable

    Private tableSP_REPORT_STAMPA_FIDELITY As SP_REPORT_STAMPA_FIDELITYDataTable

    ''' <summary>
    ''' The DINAMICA table is a separate entry from the
    ''' SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE field further down. Each one is restored
    ''' only when its own full name appears in the schema.
    ''' </summary>
    Private tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICADataTable

    Private tableSP_READ_ATTESTATO_VENDITA_DETTAGLIATO As SP_READ_ATTESTATO_VENDITA_DETTAGLIATODataTable

    Private tableSP_READ_ATTESTATO_VENDITA_GENERALE As SP_READ_ATTESTATO_VENDITA_GENERALEDataTable

    Private tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO As SP_READ_ATTESTATO_VENDITA_SEMPLIFICATODataTable

    Private tableSP_READ_MOVIMENTI_GIACENZE As SP_READ_MOVIMENTI_GIACENZEDataTable

    ''' <summary>
    ''' Several fidelity statistics tables share a long common prefix: BY_CLIENTE,
    ''' BY_CLIENTE_WITH_DATE, the _FILTRATE variants and BY_TIPO_CLIENTE. They are still separate
    ''' tables with separate fields and separate name checks.
    ''' </summary>
    Private tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE As SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATEDataTable

    Private tableSP_STAT_VENDITE_WITH_FIDELITY As SP_STAT_VENDITE_WITH_FIDELITYDataTable

    Private tableSP_STAT_FIDELITY_BY_CLIENTE As SP_STAT_FIDELITY_BY_CLIENTEDataTable

    Private tableSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE As SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTEDataTable

    Private tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATEDataTable

    Private tableSP_READ_GIACENZE As SP_READ_GIACENZEDataTable

    Private tableSP_SELECT_SUDDIVISORI_STATISTICA_DINAMICA As SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICADataTable

    Private tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATEDataTable

    Private tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATEDataTable

    Private tableSP_READ_U88_DATAFAX As SP_READ_U88_DATAFAXDataTable

    ''' <summary>
    ''' This is the last table field. Its _FILTRATE name is matched as a whole, so it is independent
    ''' of the SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE field above.
    ''' </summary>
    Private tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE As SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATEDataTable

    ''' <summary>
    ''' The field starts as IncludeSchema, so a newly built instance means its schema travels along
    ''' with its data. The deserializing constructor does not read this field; it takes the mode
    ''' from the stream through DetermineSchemaSerializationMode.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' The handler is attached only after InitClass has run, so creating the typed tables does
        ' not itself call SchemaChanged. From this point on, adding or removing a table or
        ' relation calls it.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        ' One delegate serves both collections, so a change to relations goes through the same
        ' SchemaChanged handler as a change to tables.
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        ' Binary-serialized input takes a short path. The fields are relinked through
        ' InitVars(False), the handlers are attached, and the method returns before XmlSchema is
        ' read, so neither the typed-table rebuilding nor GetSerializationData runs here.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' Both remaining branches need the schema text stored under the XmlSchema key. It is read
        ' once here and then handled differently depending on the serialization mode.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        ' With IncludeSchema, the schema is first parsed into a throwaway DataSet. Each known
        ' table can then be rebuilt as its typed class rather than arriving as a plain DataTable.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' Every known name is checked on its own, and a missing one is simply skipped. For
            ' example, a schema holding only SP_READ_ORDINE and SP_GET_DDT yields just those two
            ' typed tables, each constructed from the parsed table of the same name.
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
            ' The lookup is by exact name, so SP_GET_DDT here and SP_GET_DDT_EMESSI above never
            ' match each other's entry.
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
            ' This check and the one for SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE further
            ' down are independent. A schema holding only the shorter name adds only that table.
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
            ' This is the last name checked. Any table in the parsed schema whose name matches
            ' none of these checks is not wrapped here and reaches this instance only through the
            ' merge below.
            If (Not (ds.Tables("SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATEDataTable(ds.Tables("SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE")))
            End If
            ' The data-set-level settings are copied from the parsed schema before merging. The
            ' merge and the later row loading then run under the stream's name, prefix, namespace,
            ' locale, case sensitivity and constraint setting instead of the defaults.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merging with MissingSchemaAction.Add brings over the schema parts the typed tables
            ' did not cover, such as relations or an unmatched table, which arrives as a plain
            ' DataTable. The False argument means changes in this instance are not preserved over
            ' the incoming data.
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            ' This runs only after every typed table has been added and the merge has finished, so
            ' it sees the final contents of Tables.
            Me.InitVars()
        Else
            ' Without IncludeSchema, the schema text is read straight into this instance. There is
            ' no typed-table wrapping step and no copying of settings from a temporary DataSet.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after the schema exists in either branch, because rows can be
        ' read only into tables that are already defined.
        Me.GetSerializationData(info, context)
        ' As in the public constructor, the handler is attached last, so none of the Tables.Add
        ' calls or the merge above reach SchemaChanged.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property SP_READ_ORDINE() As SP_READ_ORDINEDataTable
        Get
            ' Returns the cached field without looking up the name in Tables, so callers get
            ' whatever object the constructors left in the field.
            Return Me.tableSP_READ_ORDINE
        End Get
    End Property

    ''' <summary>
    ''' These are the same attributes as on SP_READ_ORDINE: the property is hidden from the property
    ''' browser and its contents are serialized by the designer.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property SP_GET_CARTA_VALORI_EMESSA() As SP_GET_CARTA_VALORI_EMESSADataTable
        Get
            ' Reads the backing field directly, with no lookup in Tables and no check for Nothing.
            Return Me.tableSP_GET_CARTA_VALORI_EMESSA
        End Get
    End Property

End Class
