'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableRPT_FATTURASEMPLIFICATA = CType(MyBase.Tables("RPT_FATTURASEMPLIFICATA"),RPT_FATTURASEMPLIFICATADataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_FATTURASEMPLIFICATA) Is Nothing) Then
                Me.tableRPT_FATTURASEMPLIFICATA.InitVars
            End If
        End If
        Me.tableRPT_FATTURADETTAGLIATA = CType(MyBase.Tables("RPT_FATTURADETTAGLIATA"),RPT_FATTURADETTAGLIATADataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_FATTURADETTAGLIATA) Is Nothing) Then
                Me.tableRPT_FATTURADETTAGLIATA.InitVars
            End If
        End If
        Me.tableRPT_RESI = CType(MyBase.Tables("RPT_RESI"),RPT_RESIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_RESI) Is Nothing) Then
                Me.tableRPT_RESI.InitVars
            End If
        End If
        Me.tableRPT_FATTUREEMESSE = CType(MyBase.Tables("RPT_FATTUREEMESSE"),RPT_FATTUREEMESSEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_FATTUREEMESSE) Is Nothing) Then
                Me.tableRPT_FATTUREEMESSE.InitVars
            End If
        End If
        Me.tableRPT_REPORTTABACCHI = CType(MyBase.Tables("RPT_REPORTTABACCHI"),RPT_REPORTTABACCHIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_REPORTTABACCHI) Is Nothing) Then
                Me.tableRPT_REPORTTABACCHI.InitVars
            End If
        End If
        Me.tableRPT_LISTARALRETOR = CType(MyBase.Tables("RPT_LISTARALRETOR"),RPT_LISTARALRETORDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_LISTARALRETOR) Is Nothing) Then
                Me.tableRPT_LISTARALRETOR.InitVars
            End If
        End If
        Me.tableRPT_MARGINI = CType(MyBase.Tables("RPT_MARGINI"),RPT_MARGINIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_MARGINI) Is Nothing) Then
                Me.tableRPT_MARGINI.InitVars
            End If
        End If
        Me.tableRPT_DISTRIBUZIONE = CType(MyBase.Tables("RPT_DISTRIBUZIONE"),RPT_DISTRIBUZIONEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_DISTRIBUZIONE) Is Nothing) Then
                Me.tableRPT_DISTRIBUZIONE.InitVars
            End If
        End If
        Me.tableRPT_AGG_TABACCHI = CType(MyBase.Tables("RPT_AGG_TABACCHI"),RPT_AGG_TABACCHIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_AGG_TABACCHI) Is Nothing) Then
                Me.tableRPT_AGG_TABACCHI.InitVars
            End If
        End If
        Me.tableRPT_RESI_FORNITI = CType(MyBase.Tables("RPT_RESI_FORNITI"),RPT_RESI_FORNITIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_RESI_FORNITI) Is Nothing) Then
                Me.tableRPT_RESI_FORNITI.InitVars
            End If
        End If
        Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA = CType(MyBase.Tables("STAMPA_PRENOTAZIONI_SPIAGGIA"),STAMPA_PRENOTAZIONI_SPIAGGIADataTable)
        If (initTable = true) Then
            If (Not (Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA) Is Nothing) Then
                Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.InitVars
            End If
        End If
        Me.tableRPT_DOC_EMESSI = CType(MyBase.Tables("RPT_DOC_EMESSI"),RPT_DOC_EMESSIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_DOC_EMESSI) Is Nothing) Then
                Me.tableRPT_DOC_EMESSI.InitVars
            End If
        End If
        Me.tableRPT_STAMPA_MAPPE = CType(MyBase.Tables("RPT_STAMPA_MAPPE"),RPT_STAMPA_MAPPEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_STAMPA_MAPPE) Is Nothing) Then
                Me.tableRPT_STAMPA_MAPPE.InitVars
            End If
        End If
        Me.tableRPT_PASSAGGI_OPERATORI = CType(MyBase.Tables("RPT_PASSAGGI_OPERATORI"),RPT_PASSAGGI_OPERATORIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_PASSAGGI_OPERATORI) Is Nothing) Then
                Me.tableRPT_PASSAGGI_OPERATORI.InitVars
            End If
        End If
        Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL = CType(MyBase.Tables("RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL"),RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL) Is Nothing) Then
                Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.InitVars
            End If
        End If
        Me.tableRPT_CATEGORIE_SOLO_TOTALI = CType(MyBase.Tables("RPT_CATEGORIE_SOLO_TOTALI"),RPT_CATEGORIE_SOLO_TOTALIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_CATEGORIE_SOLO_TOTALI) Is Nothing) Then
                Me.tableRPT_CATEGORIE_SOLO_TOTALI.InitVars
            End If
        End If
        Me.tableRPT_REPORTVALORIBOLLATI = CType(MyBase.Tables("RPT_REPORTVALORIBOLLATI"),RPT_REPORTVALORIBOLLATIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_REPORTVALORIBOLLATI) Is Nothing) Then
                Me.tableRPT_REPORTVALORIBOLLATI.InitVars
            End If
        End If
        Me.tableRPT_CONSUMO_COMPOSTI = CType(MyBase.Tables("RPT_CONSUMO_COMPOSTI"),RPT_CONSUMO_COMPOSTIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_CONSUMO_COMPOSTI) Is Nothing) Then
                Me.tableRPT_CONSUMO_COMPOSTI.InitVars
            End If
        End If
        Me.tableRPT_CLEAR_FIDELITY = CType(MyBase.Tables("RPT_CLEAR_FIDELITY"),RPT_CLEAR_FIDELITYDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_CLEAR_FIDELITY) Is Nothing) Then
                Me.tableRPT_CLEAR_FIDELITY.InitVars
            End If
        End If
        Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI = CType(MyBase.Tables("RPT_REPORTU88PATENTINO_FOR_ORDINI"),RPT_REPORTU88PATENTINO_FOR_ORDINIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI) Is Nothing) Then
                Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.InitVars
            End If
        End If
        Me.tableRPT_ACQUISTI = CType(MyBase.Tables("RPT_ACQUISTI"),RPT_ACQUISTIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_ACQUISTI) Is Nothing) Then
                Me.tableRPT_ACQUISTI.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "SETDATI"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/SETDATI.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableRPT_FATTURASEMPLIFICATA = New RPT_FATTURASEMPLIFICATADataTable()
        MyBase.Tables.Add(Me.tableRPT_FATTURASEMPLIFICATA)
        Me.tableRPT_FATTURADETTAGLIATA = New RPT_FATTURADETTAGLIATADataTable()
        MyBase.Tables.Add(Me.tableRPT_FATTURADETTAGLIATA)
        Me.tableRPT_RESI = New RPT_RESIDataTable()
        MyBase.Tables.Add(Me.tableRPT_RESI)
        Me.tableRPT_FATTUREEMESSE = New RPT_FATTUREEMESSEDataTable()
        MyBase.Tables.Add(Me.tableRPT_FATTUREEMESSE)
        Me.tableRPT_REPORTTABACCHI = New RPT_REPORTTABACCHIDataTable()
        MyBase.Tables.Add(Me.tableRPT_REPORTTABACCHI)
        Me.tableRPT_LISTARALRETOR = New RPT_LISTARALRETORDataTable()
        MyBase.Tables.Add(Me.tableRPT_LISTARALRETOR)
        Me.tableRPT_MARGINI = New RPT_MARGINIDataTable()
        MyBase.Tables.Add(Me.tableRPT_MARGINI)
        Me.tableRPT_DISTRIBUZIONE = New RPT_DISTRIBUZIONEDataTable()
        MyBase.Tables.Add(Me.tableRPT_DISTRIBUZIONE)
        Me.tableRPT_AGG_TABACCHI = New RPT_AGG_TABACCHIDataTable()
        MyBase.Tables.Add(Me.tableRPT_AGG_TABACCHI)
        Me.tableRPT_RESI_FORNITI = New RPT_RESI_FORNITIDataTable()
        MyBase.Tables.Add(Me.tableRPT_RESI_FORNITI)
        Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA = New STAMPA_PRENOTAZIONI_SPIAGGIADataTable()
        MyBase.Tables.Add(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA)
        Me.tableRPT_DOC_EMESSI = New RPT_DOC_EMESSIDataTable()
        MyBase.Tables.Add(Me.tableRPT_DOC_EMESSI)
        Me.tableRPT_STAMPA_MAPPE = New RPT_STAMPA_MAPPEDataTable()
        MyBase.Tables.Add(Me.tableRPT_STAMPA_MAPPE)
        Me.tableRPT_PASSAGGI_OPERATORI = New RPT_PASSAGGI_OPERATORIDataTable()
        MyBase.Tables.Add(Me.tableRPT_PASSAGGI_OPERATORI)
        Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL = New RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLDataTable()
        MyBase.Tables.Add(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL)
        Me.tableRPT_CATEGORIE_SOLO_TOTALI = New RPT_CATEGORIE_SOLO_TOTALIDataTable()
        MyBase.Tables.Add(Me.tableRPT_CATEGORIE_SOLO_TOTALI)
        Me.tableRPT_REPORTVALORIBOLLATI = New RPT_REPORTVALORIBOLLATIDataTable()
        MyBase.Tables.Add(Me.tableRPT_REPORTVALORIBOLLATI)
        Me.tableRPT_CONSUMO_COMPOSTI = New RPT_CONSUMO_COMPOSTIDataTable()
        MyBase.Tables.Add(Me.tableRPT_CONSUMO_COMPOSTI)
        Me.tableRPT_CLEAR_FIDELITY = New RPT_CLEAR_FIDELITYDataTable()
        MyBase.Tables.Add(Me.tableRPT_CLEAR_FIDELITY)
        Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI = New RPT_REPORTU88PATENTINO_FOR_ORDINIDataTable()
        MyBase.Tables.Add(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI)
        Me.tableRPT_ACQUISTI = New RPT_ACQUISTIDataTable()
        MyBase.Tables.Add(Me.tableRPT_ACQUISTI)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_FATTURASEMPLIFICATA() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_FATTURADETTAGLIATA() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_RESI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_FATTUREEMESSE() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_REPORTTABACCHI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_LISTARALRETOR() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_MARGINI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_DISTRIBUZIONE() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_AGG_TABACCHI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_RESI_FORNITI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeSTAMPA_PRENOTAZIONI_SPIAGGIA() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_DOC_EMESSI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_STAMPA_MAPPE() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_PASSAGGI_OPERATORI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_CATEGORIE_SOLO_TOTALI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_REPORTVALORIBOLLATI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_CONSUMO_COMPOSTI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_CLEAR_FIDELITY() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_REPORTU88PATENTINO_FOR_ORDINI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_ACQUISTI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As SETDATI = New SETDATI()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        xs.Add(dsSchema)
        Return type
    End Function
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class RPT_FATTURASEMPLIFICATADataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnCODICE As Global.System.Data.DataColumn
        
        Private columnDESCRIZIONE As Global.System.Data.DataColumn
        
        Private columnQUANTITA As Global.System.Data.DataColumn
        
        Private columnUDM As Global.System.Data.DataColumn
        
        Private columnPREUNI As Global.System.Data.DataColumn
        
        Private columnVARRIGO As Global.System.Data.DataColumn
        
        Private columnTOTRIGO As Global.System.Data.DataColumn
        
        Private columnIVA As Global.System.Data.DataColumn
        
        Private columnNOTE As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RPT_FATTURASEMPLIFICATA"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CODICEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODICE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DESCRIZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QUANTITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQUANTITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UDMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUDM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PREUNIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREUNI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VARRIGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVARRIGO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTRIGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTRIGO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIVA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NOTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOTE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As RPT_FATTURASEMPLIFICATARow
            Get
                Return CType(Me.Rows(index),RPT_FATTURASEMPLIFICATARow)
            End Get
        End Property
        
        Public Event RPT_FATTURASEMPLIFICATARowChanging As RPT_FATTURASEMPLIFICATARowChangeEventHandler
        
        Public Event RPT_FATTURASEMPLIFICATARowChanged As RPT_FATTURASEMPLIFICATARowChangeEventHandler
        
        Public Event RPT_FATTURASEMPLIFICATARowDeleting As RPT_FATTURASEMPLIFICATARowChangeEventHandler
        
        Public Event RPT_FATTURASEMPLIFICATARowDeleted As RPT_FATTURASEMPLIFICATARowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddRPT_FATTURASEMPLIFICATARow(ByVal row As RPT_FATTURASEMPLIFICATARow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddRPT_FATTURASEMPLIFICATARow(ByVal CODICE As String, ByVal DESCRIZIONE As String, ByVal QUANTITA As String, ByVal UDM As String, ByVal PREUNI As String, ByVal VARRIGO As String, ByVal TOTRIGO As String, ByVal IVA As String, ByVal NOTE As String) As RPT_FATTURASEMPLIFICATARow
            Dim rowRPT_FATTURASEMPLIFICATARow As RPT_FATTURASEMPLIFICATARow = CType(Me.NewRow,RPT_FATTURASEMPLIFICATARow)
            Dim columnValuesArray() As Object = New Object() {CODICE, DESCRIZIONE, QUANTITA, UDM, PREUNI, VARRIGO, TOTRIGO, IVA, NOTE}
            rowRPT_FATTURASEMPLIFICATARow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRPT_FATTURASEMPLIFICATARow)
            Return rowRPT_FATTURASEMPLIFICATARow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RPT_FATTURASEMPLIFICATADataTable = CType(MyBase.Clone,RPT_FATTURASEMPLIFICATADataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RPT_FATTURASEMPLIFICATADataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCODICE = MyBase.Columns("CODICE")
            Me.columnDESCRIZIONE = MyBase.Columns("DESCRIZIONE")
            Me.columnQUANTITA = MyBase.Columns("QUANTITA")
            Me.columnUDM = MyBase.Columns("UDM")
            Me.columnPREUNI = MyBase.Columns("PREUNI")
            Me.columnVARRIGO = MyBase.Columns("VARRIGO")
            Me.columnTOTRIGO = MyBase.Columns("TOTRIGO")
            Me.columnIVA = MyBase.Columns("IVA")
            Me.columnNOTE = MyBase.Columns("NOTE")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCODICE = New Global.System.Data.DataColumn("CODICE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODICE)
            Me.columnDESCRIZIONE = New Global.System.Data.DataColumn("DESCRIZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIZIONE)
            Me.columnQUANTITA = New Global.System.Data.DataColumn("QUANTITA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQUANTITA)
            Me.columnUDM = New Global.System.Data.DataColumn("UDM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUDM)
            Me.columnPREUNI = New Global.System.Data.DataColumn("PREUNI", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREUNI)
            Me.columnVARRIGO = New Global.System.Data.DataColumn("VARRIGO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVARRIGO)
            Me.columnTOTRIGO = New Global.System.Data.DataColumn("TOTRIGO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTRIGO)
            Me.columnIVA = New Global.System.Data.DataColumn("IVA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIVA)
            Me.columnNOTE = New Global.System.Data.DataColumn("NOTE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOTE)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRPT_FATTURASEMPLIFICATARow() As RPT_FATTURASEMPLIFICATARow
            Return CType(Me.NewRow,RPT_FATTURASEMPLIFICATARow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RPT_FATTURASEMPLIFICATARow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RPT_FATTURASEMPLIFICATARow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent RPT_FATTURASEMPLIFICATARowChanged(Me, New RPT_FATTURASEMPLIFICATARowChangeEvent(CType(e.Row,RPT_FATTURASEMPLIFICATARow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent RPT_FATTURASEMPLIFICATARowChanging(Me, New RPT_FATTURASEMPLIFICATARowChangeEvent(CType(e.Row,RPT_FATTURASEMPLIFICATARow), e.Action))
        End Sub
        
    End Class
    
End Class
