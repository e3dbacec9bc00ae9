Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("SETDATI"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Private tableRPT_FATTURASEMPLIFICATA As RPT_FATTURASEMPLIFICATADataTable
    
    Private tableRPT_FATTURADETTAGLIATA As RPT_FATTURADETTAGLIATADataTable
    
    Private tableRPT_RESI As RPT_RESIDataTable
    
    Private tableRPT_FATTUREEMESSE As RPT_FATTUREEMESSEDataTable
    
    Private tableRPT_REPORTTABACCHI As RPT_REPORTTABACCHIDataTable
    
    Private tableRPT_LISTARALRETOR As RPT_LISTARALRETORDataTable
    
    Private tableRPT_MARGINI As RPT_MARGINIDataTable
    
    Private tableRPT_DISTRIBUZIONE As RPT_DISTRIBUZIONEDataTable
    
    Private tableRPT_AGG_TABACCHI As RPT_AGG_TABACCHIDataTable
    
    Private tableRPT_RESI_FORNITI As RPT_RESI_FORNITIDataTable
    
    Private tableSTAMPA_PRENOTAZIONI_SPIAGGIA As STAMPA_PRENOTAZIONI_SPIAGGIADataTable
    
    Private tableRPT_DOC_EMESSI As RPT_DOC_EMESSIDataTable
    
    Private tableRPT_STAMPA_MAPPE As RPT_STAMPA_MAPPEDataTable
    
    Private tableRPT_PASSAGGI_OPERATORI As RPT_PASSAGGI_OPERATORIDataTable
    
    Private tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL As RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLDataTable
    
    Private tableRPT_CATEGORIE_SOLO_TOTALI As RPT_CATEGORIE_SOLO_TOTALIDataTable
    
    Private tableRPT_REPORTVALORIBOLLATI As RPT_REPORTVALORIBOLLATIDataTable
    
    Private tableRPT_CONSUMO_COMPOSTI As RPT_CONSUMO_COMPOSTIDataTable
    
    Private tableRPT_CLEAR_FIDELITY As RPT_CLEAR_FIDELITYDataTable
    
    Private tableRPT_REPORTU88PATENTINO_FOR_ORDINI As RPT_REPORTU88PATENTINO_FOR_ORDINIDataTable
    
    Private tableRPT_ACQUISTI As RPT_ACQUISTIDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("RPT_FATTURASEMPLIFICATA")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_FATTURASEMPLIFICATADataTable(ds.Tables("RPT_FATTURASEMPLIFICATA")))
            End If
            If (Not (ds.Tables("RPT_FATTURADETTAGLIATA")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_FATTURADETTAGLIATADataTable(ds.Tables("RPT_FATTURADETTAGLIATA")))
            End If
            If (Not (ds.Tables("RPT_RESI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_RESIDataTable(ds.Tables("RPT_RESI")))
            End If
            If (Not (ds.Tables("RPT_FATTUREEMESSE")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_FATTUREEMESSEDataTable(ds.Tables("RPT_FATTUREEMESSE")))
            End If
            If (Not (ds.Tables("RPT_REPORTTABACCHI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_REPORTTABACCHIDataTable(ds.Tables("RPT_REPORTTABACCHI")))
            End If
            If (Not (ds.Tables("RPT_LISTARALRETOR")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_LISTARALRETORDataTable(ds.Tables("RPT_LISTARALRETOR")))
            End If
            If (Not (ds.Tables("RPT_MARGINI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_MARGINIDataTable(ds.Tables("RPT_MARGINI")))
            End If
            If (Not (ds.Tables("RPT_DISTRIBUZIONE")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_DISTRIBUZIONEDataTable(ds.Tables("RPT_DISTRIBUZIONE")))
            End If
            If (Not (ds.Tables("RPT_AGG_TABACCHI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_AGG_TABACCHIDataTable(ds.Tables("RPT_AGG_TABACCHI")))
            End If
            If (Not (ds.Tables("RPT_RESI_FORNITI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_RESI_FORNITIDataTable(ds.Tables("RPT_RESI_FORNITI")))
            End If
            If (Not (ds.Tables("STAMPA_PRENOTAZIONI_SPIAGGIA")) Is Nothing) Then
                MyBase.Tables.Add(New STAMPA_PRENOTAZIONI_SPIAGGIADataTable(ds.Tables("STAMPA_PRENOTAZIONI_SPIAGGIA")))
            End If
            If (Not (ds.Tables("RPT_DOC_EMESSI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_DOC_EMESSIDataTable(ds.Tables("RPT_DOC_EMESSI")))
            End If
            If (Not (ds.Tables("RPT_STAMPA_MAPPE")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_STAMPA_MAPPEDataTable(ds.Tables("RPT_STAMPA_MAPPE")))
            End If
            If (Not (ds.Tables("RPT_PASSAGGI_OPERATORI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_PASSAGGI_OPERATORIDataTable(ds.Tables("RPT_PASSAGGI_OPERATORI")))
            End If
            If (Not (ds.Tables("RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLDataTable(ds.Tables("RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL")))
            End If
            If (Not (ds.Tables("RPT_CATEGORIE_SOLO_TOTALI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_CATEGORIE_SOLO_TOTALIDataTable(ds.Tables("RPT_CATEGORIE_SOLO_TOTALI")))
            End If
            If (Not (ds.Tables("RPT_REPORTVALORIBOLLATI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_REPORTVALORIBOLLATIDataTable(ds.Tables("RPT_REPORTVALORIBOLLATI")))
            End If
            If (Not (ds.Tables("RPT_CONSUMO_COMPOSTI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_CONSUMO_COMPOSTIDataTable(ds.Tables("RPT_CONSUMO_COMPOSTI")))
            End If
            If (Not (ds.Tables("RPT_CLEAR_FIDELITY")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_CLEAR_FIDELITYDataTable(ds.Tables("RPT_CLEAR_FIDELITY")))
            End If
            If (Not (ds.Tables("RPT_REPORTU88PATENTINO_FOR_ORDINI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_REPORTU88PATENTINO_FOR_ORDINIDataTable(ds.Tables("RPT_REPORTU88PATENTINO_FOR_ORDINI")))
            End If
            If (Not (ds.Tables("RPT_ACQUISTI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_ACQUISTIDataTable(ds.Tables("RPT_ACQUISTI")))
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
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_FATTURASEMPLIFICATA() As RPT_FATTURASEMPLIFICATADataTable
        Get
            Return Me.tableRPT_FATTURASEMPLIFICATA
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_FATTURADETTAGLIATA() As RPT_FATTURADETTAGLIATADataTable
        Get
            Return Me.tableRPT_FATTURADETTAGLIATA
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_RESI() As RPT_RESIDataTable
        Get
            Return Me.tableRPT_RESI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_FATTUREEMESSE() As RPT_FATTUREEMESSEDataTable
        Get
            Return Me.tableRPT_FATTUREEMESSE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_REPORTTABACCHI() As RPT_REPORTTABACCHIDataTable
        Get
            Return Me.tableRPT_REPORTTABACCHI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_LISTARALRETOR() As RPT_LISTARALRETORDataTable
        Get
            Return Me.tableRPT_LISTARALRETOR
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_MARGINI() As RPT_MARGINIDataTable
        Get
            Return Me.tableRPT_MARGINI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_DISTRIBUZIONE() As RPT_DISTRIBUZIONEDataTable
        Get
            Return Me.tableRPT_DISTRIBUZIONE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_AGG_TABACCHI() As RPT_AGG_TABACCHIDataTable
        Get
            Return Me.tableRPT_AGG_TABACCHI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_RESI_FORNITI() As RPT_RESI_FORNITIDataTable
        Get
            Return Me.tableRPT_RESI_FORNITI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property STAMPA_PRENOTAZIONI_SPIAGGIA() As STAMPA_PRENOTAZIONI_SPIAGGIADataTable
        Get
            Return Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_DOC_EMESSI() As RPT_DOC_EMESSIDataTable
        Get
            Return Me.tableRPT_DOC_EMESSI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_STAMPA_MAPPE() As RPT_STAMPA_MAPPEDataTable
        Get
            Return Me.tableRPT_STAMPA_MAPPE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_PASSAGGI_OPERATORI() As RPT_PASSAGGI_OPERATORIDataTable
        Get
            Return Me.tableRPT_PASSAGGI_OPERATORI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL() As RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLDataTable
        Get
            Return Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_CATEGORIE_SOLO_TOTALI() As RPT_CATEGORIE_SOLO_TOTALIDataTable
        Get
            Return Me.tableRPT_CATEGORIE_SOLO_TOTALI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_REPORTVALORIBOLLATI() As RPT_REPORTVALORIBOLLATIDataTable
        Get
            Return Me.tableRPT_REPORTVALORIBOLLATI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_CONSUMO_COMPOSTI() As RPT_CONSUMO_COMPOSTIDataTable
        Get
            Return Me.tableRPT_CONSUMO_COMPOSTI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_CLEAR_FIDELITY() As RPT_CLEAR_FIDELITYDataTable
        Get
            Return Me.tableRPT_CLEAR_FIDELITY
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_REPORTU88PATENTINO_FOR_ORDINI() As RPT_REPORTU88PATENTINO_FOR_ORDINIDataTable
        Get
            Return Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_ACQUISTI() As RPT_ACQUISTIDataTable
        Get
            Return Me.tableRPT_ACQUISTI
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
        Dim cln As SETDATI = CType(MyBase.Clone,SETDATI)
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
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("RPT_FATTURASEMPLIFICATA")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_FATTURASEMPLIFICATADataTable(ds.Tables("RPT_FATTURASEMPLIFICATA")))
            End If
            If (Not (ds.Tables("RPT_FATTURADETTAGLIATA")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_FATTURADETTAGLIATADataTable(ds.Tables("RPT_FATTURADETTAGLIATA")))
            End If
            If (Not (ds.Tables("RPT_RESI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_RESIDataTable(ds.Tables("RPT_RESI")))
            End If
            If (Not (ds.Tables("RPT_FATTUREEMESSE")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_FATTUREEMESSEDataTable(ds.Tables("RPT_FATTUREEMESSE")))
            End If
            If (Not (ds.Tables("RPT_REPORTTABACCHI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_REPORTTABACCHIDataTable(ds.Tables("RPT_REPORTTABACCHI")))
            End If
            If (Not (ds.Tables("RPT_LISTARALRETOR")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_LISTARALRETORDataTable(ds.Tables("RPT_LISTARALRETOR")))
            End If
            If (Not (ds.Tables("RPT_MARGINI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_MARGINIDataTable(ds.Tables("RPT_MARGINI")))
            End If
            If (Not (ds.Tables("RPT_DISTRIBUZIONE")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_DISTRIBUZIONEDataTable(ds.Tables("RPT_DISTRIBUZIONE")))
            End If
            If (Not (ds.Tables("RPT_AGG_TABACCHI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_AGG_TABACCHIDataTable(ds.Tables("RPT_AGG_TABACCHI")))
            End If
            If (Not (ds.Tables("RPT_RESI_FORNITI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_RESI_FORNITIDataTable(ds.Tables("RPT_RESI_FORNITI")))
            End If
            If (Not (ds.Tables("STAMPA_PRENOTAZIONI_SPIAGGIA")) Is Nothing) Then
                MyBase.Tables.Add(New STAMPA_PRENOTAZIONI_SPIAGGIADataTable(ds.Tables("STAMPA_PRENOTAZIONI_SPIAGGIA")))
            End If
            If (Not (ds.Tables("RPT_DOC_EMESSI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_DOC_EMESSIDataTable(ds.Tables("RPT_DOC_EMESSI")))
            End If
            If (Not (ds.Tables("RPT_STAMPA_MAPPE")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_STAMPA_MAPPEDataTable(ds.Tables("RPT_STAMPA_MAPPE")))
            End If
            If (Not (ds.Tables("RPT_PASSAGGI_OPERATORI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_PASSAGGI_OPERATORIDataTable(ds.Tables("RPT_PASSAGGI_OPERATORI")))
            End If
            If (Not (ds.Tables("RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLDataTable(ds.Tables("RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL")))
            End If
            If (Not (ds.Tables("RPT_CATEGORIE_SOLO_TOTALI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_CATEGORIE_SOLO_TOTALIDataTable(ds.Tables("RPT_CATEGORIE_SOLO_TOTALI")))
            End If
            If (Not (ds.Tables("RPT_REPORTVALORIBOLLATI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_REPORTVALORIBOLLATIDataTable(ds.Tables("RPT_REPORTVALORIBOLLATI")))
            End If
            If (Not (ds.Tables("RPT_CONSUMO_COMPOSTI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_CONSUMO_COMPOSTIDataTable(ds.Tables("RPT_CONSUMO_COMPOSTI")))
            End If
            If (Not (ds.Tables("RPT_CLEAR_FIDELITY")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_CLEAR_FIDELITYDataTable(ds.Tables("RPT_CLEAR_FIDELITY")))
            End If
            If (Not (ds.Tables("RPT_REPORTU88PATENTINO_FOR_ORDINI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_REPORTU88PATENTINO_FOR_ORDINIDataTable(ds.Tables("RPT_REPORTU88PATENTINO_FOR_ORDINI")))
            End If
            If (Not (ds.Tables("RPT_ACQUISTI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_ACQUISTIDataTable(ds.Tables("RPT_ACQUISTI")))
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
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
End Class
