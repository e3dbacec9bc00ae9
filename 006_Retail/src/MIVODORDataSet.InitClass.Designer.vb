Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClass()
        Me.DataSetName = "MIVODORDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/MIVODORDataSet.xsd"
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableSP_READ_ORDINE = New SP_READ_ORDINEDataTable
        Me.Tables.Add(Me.tableSP_READ_ORDINE)
        Me.tableSP_GET_CARTA_VALORI_EMESSA = New SP_GET_CARTA_VALORI_EMESSADataTable
        Me.Tables.Add(Me.tableSP_GET_CARTA_VALORI_EMESSA)
        Me.tableSP_GET_U88_PATENTINO = New SP_GET_U88_PATENTINODataTable
        Me.Tables.Add(Me.tableSP_GET_U88_PATENTINO)
        Me.tableSP_GET_DDT_EMESSI = New SP_GET_DDT_EMESSIDataTable
        Me.Tables.Add(Me.tableSP_GET_DDT_EMESSI)
        Me.tableSP_GET_FATTURA_EMESSA = New SP_GET_FATTURA_EMESSADataTable
        Me.Tables.Add(Me.tableSP_GET_FATTURA_EMESSA)
        Me.tableSP_GET_RICEVUTA_FISCALE = New SP_GET_RICEVUTA_FISCALEDataTable
        Me.Tables.Add(Me.tableSP_GET_RICEVUTA_FISCALE)
        Me.tableSP_READ_FATTURA_DIFFERITA = New SP_READ_FATTURA_DIFFERITADataTable
        Me.Tables.Add(Me.tableSP_READ_FATTURA_DIFFERITA)
        Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE = New SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONEDataTable
        Me.Tables.Add(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE)
        Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE = New SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONEDataTable
        Me.Tables.Add(Me.tableSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE)
        Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE = New SP_READ_ORDINI_ESTERNI_IN_EVASIONEDataTable
        Me.Tables.Add(Me.tableSP_READ_ORDINI_ESTERNI_IN_EVASIONE)
        Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE = New SP_READ_ORDINI_ESTERNI_DA_SALDAREDataTable
        Me.Tables.Add(Me.tableSP_READ_ORDINI_ESTERNI_DA_SALDARE)
        Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE = New SP_READ_ORDINI_INTERNI_IN_COMPILAZIONEDataTable
        Me.Tables.Add(Me.tableSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE)
        Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE = New SP_READ_ORDINI_INTERNI_IN_SPEDIZIONEDataTable
        Me.Tables.Add(Me.tableSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE)
        Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE = New SP_READ_ORDINI_INTERNI_IN_EVASIONEDataTable
        Me.Tables.Add(Me.tableSP_READ_ORDINI_INTERNI_IN_EVASIONE)
        Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE = New SP_READ_ORDINI_INTERNI_DA_SALDAREDataTable
        Me.Tables.Add(Me.tableSP_READ_ORDINI_INTERNI_DA_SALDARE)
        Me.tableSP_READ_FOR_FATTURAZIONE_BUONIPASTO = New SP_READ_FOR_FATTURAZIONE_BUONIPASTODataTable
        Me.Tables.Add(Me.tableSP_READ_FOR_FATTURAZIONE_BUONIPASTO)
        Me.tableSP_READ_OPERATORI_INGRESSIUSCITE = New SP_READ_OPERATORI_INGRESSIUSCITEDataTable
        Me.Tables.Add(Me.tableSP_READ_OPERATORI_INGRESSIUSCITE)
        Me.tableSP_GET_DDT = New SP_GET_DDTDataTable
        Me.Tables.Add(Me.tableSP_GET_DDT)
        Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI = New SP_REPORT_ANAGRAFICA_CONFEZIONIDataTable
        Me.Tables.Add(Me.tableSP_REPORT_ANAGRAFICA_CONFEZIONI)
        Me.tableSP_REPORT_ANAGRAFICA_MARCHE = New SP_REPORT_ANAGRAFICA_MARCHEDataTable
        Me.Tables.Add(Me.tableSP_REPORT_ANAGRAFICA_MARCHE)
        Me.tableSP_REPORT_ANAGRAFICA_BANCHE = New SP_REPORT_ANAGRAFICA_BANCHEDataTable
        Me.Tables.Add(Me.tableSP_REPORT_ANAGRAFICA_BANCHE)
        Me.tableSP_REPORT_ANAGRAFICA_AGENZIE = New SP_REPORT_ANAGRAFICA_AGENZIEDataTable
        Me.Tables.Add(Me.tableSP_REPORT_ANAGRAFICA_AGENZIE)
        Me.tableSP_REPORT_ANAGRAFICA_FORNITORI = New SP_REPORT_ANAGRAFICA_FORNITORIDataTable
        Me.Tables.Add(Me.tableSP_REPORT_ANAGRAFICA_FORNITORI)
        Me.tableSP_REPORT_ANAGRAFICA_CATEGORIE = New SP_REPORT_ANAGRAFICA_CATEGORIEDataTable
        Me.Tables.Add(Me.tableSP_REPORT_ANAGRAFICA_CATEGORIE)
        Me.tableSP_REPORT_ANAGRAFICA_GRUPPI = New SP_REPORT_ANAGRAFICA_GRUPPIDataTable
        Me.Tables.Add(Me.tableSP_REPORT_ANAGRAFICA_GRUPPI)
        Me.tableSP_REPORT_ANAGRAFICA_SETTORI = New SP_REPORT_ANAGRAFICA_SETTORIDataTable
        Me.Tables.Add(Me.tableSP_REPORT_ANAGRAFICA_SETTORI)
        Me.tableSP_REPORT_ANAGRAFICA_VETTORI = New SP_REPORT_ANAGRAFICA_VETTORIDataTable
        Me.Tables.Add(Me.tableSP_REPORT_ANAGRAFICA_VETTORI)
        Me.tableSP_REPORT_ANAGRAFICA_TURNI = New SP_REPORT_ANAGRAFICA_TURNIDataTable
        Me.Tables.Add(Me.tableSP_REPORT_ANAGRAFICA_TURNI)
        Me.tableSP_REPORT_ANAGRAFICA_OPERATORI = New SP_REPORT_ANAGRAFICA_OPERATORIDataTable
        Me.Tables.Add(Me.tableSP_REPORT_ANAGRAFICA_OPERATORI)
        Me.tableSP_REPORT_ANAGRAFICA_CLIENTI = New SP_REPORT_ANAGRAFICA_CLIENTIDataTable
        Me.Tables.Add(Me.tableSP_REPORT_ANAGRAFICA_CLIENTI)
        Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI = New SP_REPORT_ANAGRAFICA_ARTICOLIDataTable
        Me.Tables.Add(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI)
        Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP = New SP_REPORT_ANAGRAFICA_EMITTENTIBPDataTable
        Me.Tables.Add(Me.tableSP_REPORT_ANAGRAFICA_EMITTENTIBP)
        Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA = New SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLADataTable
        Me.Tables.Add(Me.tableSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA)
        Me.tableSP_READ_ORDINE_LOGISTA = New SP_READ_ORDINE_LOGISTADataTable
        Me.Tables.Add(Me.tableSP_READ_ORDINE_LOGISTA)
        Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE = New SP_STATISTICA_SUB_VENDITE_DETTAGLIATEDataTable
        Me.Tables.Add(Me.tableSP_STATISTICA_SUB_VENDITE_DETTAGLIATE)
        Me.tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE = New SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATEDataTable
        Me.Tables.Add(Me.tableSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE)
        Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE = New SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATEDataTable
        Me.Tables.Add(Me.tableSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE)
        Me.tableSP_REPORT_STAMPA_FIDELITY = New SP_REPORT_STAMPA_FIDELITYDataTable
        Me.Tables.Add(Me.tableSP_REPORT_STAMPA_FIDELITY)
        Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA = New SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICADataTable
        Me.Tables.Add(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA)
        Me.tableSP_READ_ATTESTATO_VENDITA_DETTAGLIATO = New SP_READ_ATTESTATO_VENDITA_DETTAGLIATODataTable
        Me.Tables.Add(Me.tableSP_READ_ATTESTATO_VENDITA_DETTAGLIATO)
        Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE = New SP_READ_ATTESTATO_VENDITA_GENERALEDataTable
        Me.Tables.Add(Me.tableSP_READ_ATTESTATO_VENDITA_GENERALE)
        Me.tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO = New SP_READ_ATTESTATO_VENDITA_SEMPLIFICATODataTable
        Me.Tables.Add(Me.tableSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO)
        Me.tableSP_READ_MOVIMENTI_GIACENZE = New SP_READ_MOVIMENTI_GIACENZEDataTable
        Me.Tables.Add(Me.tableSP_READ_MOVIMENTI_GIACENZE)
        Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE = New SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATEDataTable
        Me.Tables.Add(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE)
        Me.tableSP_STAT_VENDITE_WITH_FIDELITY = New SP_STAT_VENDITE_WITH_FIDELITYDataTable
        Me.Tables.Add(Me.tableSP_STAT_VENDITE_WITH_FIDELITY)
        Me.tableSP_STAT_FIDELITY_BY_CLIENTE = New SP_STAT_FIDELITY_BY_CLIENTEDataTable
        Me.Tables.Add(Me.tableSP_STAT_FIDELITY_BY_CLIENTE)
        Me.tableSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE = New SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTEDataTable
        Me.Tables.Add(Me.tableSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE)
        Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE = New SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATEDataTable
        Me.Tables.Add(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE)
        Me.tableSP_READ_GIACENZE = New SP_READ_GIACENZEDataTable
        Me.Tables.Add(Me.tableSP_READ_GIACENZE)
        Me.tableSP_SELECT_SUDDIVISORI_STATISTICA_DINAMICA = New SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICADataTable
        Me.Tables.Add(Me.tableSP_SELECT_SUDDIVISORI_STATISTICA_DINAMICA)
        Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE = New SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATEDataTable
        Me.Tables.Add(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE)
        Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE = New SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATEDataTable
        Me.Tables.Add(Me.tableSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE)
        Me.tableSP_READ_U88_DATAFAX = New SP_READ_U88_DATAFAXDataTable
        Me.Tables.Add(Me.tableSP_READ_U88_DATAFAX)
        Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE = New SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATEDataTable
        Me.Tables.Add(Me.tableSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_READ_ORDINE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_GET_CARTA_VALORI_EMESSA() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_GET_U88_PATENTINO() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_GET_DDT_EMESSI() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_GET_FATTURA_EMESSA() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_GET_RICEVUTA_FISCALE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_READ_FATTURA_DIFFERITA() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_READ_ORDINI_ESTERNI_IN_EVASIONE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_READ_ORDINI_ESTERNI_DA_SALDARE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_READ_ORDINI_INTERNI_IN_COMPILAZIONE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_READ_ORDINI_INTERNI_IN_SPEDIZIONE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_READ_ORDINI_INTERNI_IN_EVASIONE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_READ_ORDINI_INTERNI_DA_SALDARE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_READ_FOR_FATTURAZIONE_BUONIPASTO() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_READ_OPERATORI_INGRESSIUSCITE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_GET_DDT() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_REPORT_ANAGRAFICA_CONFEZIONI() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_REPORT_ANAGRAFICA_MARCHE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_REPORT_ANAGRAFICA_BANCHE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_REPORT_ANAGRAFICA_AGENZIE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_REPORT_ANAGRAFICA_FORNITORI() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_REPORT_ANAGRAFICA_CATEGORIE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_REPORT_ANAGRAFICA_GRUPPI() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_REPORT_ANAGRAFICA_SETTORI() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_REPORT_ANAGRAFICA_VETTORI() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_REPORT_ANAGRAFICA_TURNI() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_REPORT_ANAGRAFICA_OPERATORI() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_REPORT_ANAGRAFICA_CLIENTI() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_REPORT_ANAGRAFICA_ARTICOLI() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_REPORT_ANAGRAFICA_EMITTENTIBP() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_READ_ORDINE_LOGISTA() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_STATISTICA_SUB_VENDITE_DETTAGLIATE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_REPORT_STAMPA_FIDELITY() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_READ_ATTESTATO_VENDITA_DETTAGLIATO() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_READ_ATTESTATO_VENDITA_GENERALE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_READ_ATTESTATO_VENDITA_SEMPLIFICATO() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_READ_MOVIMENTI_GIACENZE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_STAT_VENDITE_WITH_FIDELITY() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_STAT_FIDELITY_BY_CLIENTE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_READ_GIACENZE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_SELECT_SUDDIVISORI_STATISTICA_DINAMICA() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_READ_U88_DATAFAX() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As MIVODORDataSet = New MIVODORDataSet
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
            Try
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0

                        Do While ((s1.Position <> s1.Length) _
                                    AndAlso (s1.ReadByte = s2.ReadByte))


                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If

                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close()
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close()
                End If
            End Try
        End If
        xs.Add(dsSchema)
        Return type
    End Function


    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Partial Public Class SP_READ_ORDINEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        Private columnCODARTFOR As Global.System.Data.DataColumn

        Private columnDESCRIZIONE As Global.System.Data.DataColumn

        Private columnQTA As Global.System.Data.DataColumn

        Private columnUDM As Global.System.Data.DataColumn

        Private columnPRZUNITARIO As Global.System.Data.DataColumn

        Private columnTOTRIGA As Global.System.Data.DataColumn

        Private columnPERCENTUALEIVA As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "SP_READ_ORDINE"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CODARTFORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODARTFOR
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DESCRIZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIZIONE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property QTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTA
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property UDMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUDM
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property PRZUNITARIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRZUNITARIO
            End Get
        End Property

        Public Event SP_READ_ORDINERowChanging As SP_READ_ORDINERowChangeEventHandler

        Public Event SP_READ_ORDINERowChanged As SP_READ_ORDINERowChangeEventHandler

        Public Event SP_READ_ORDINERowDeleting As SP_READ_ORDINERowChangeEventHandler

        Public Event SP_READ_ORDINERowDeleted As SP_READ_ORDINERowChangeEventHandler

    End Class

End Class
