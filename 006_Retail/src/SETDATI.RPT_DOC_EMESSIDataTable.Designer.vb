Option Strict Off
Option Explicit On

Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_DOC_EMESSIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RPT_DOC_EMESSI"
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
        Public ReadOnly Property __Documento_Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_Documento_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property __Del__data_pc__Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_Del__data_pc__
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImportoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImporto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property __N__D_d_t__Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_N__D_d_t__
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property __Del_Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_Del_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property __Fattura_N__Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_Fattura_N__
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property __Del__Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_Del__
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As RPT_DOC_EMESSIRow
            Get
                Return CType(Me.Rows(index),RPT_DOC_EMESSIRow)
            End Get
        End Property
        
        Public Event RPT_DOC_EMESSIRowChanging As RPT_DOC_EMESSIRowChangeEventHandler
        
        Public Event RPT_DOC_EMESSIRowChanged As RPT_DOC_EMESSIRowChangeEventHandler
        
        Public Event RPT_DOC_EMESSIRowDeleting As RPT_DOC_EMESSIRowChangeEventHandler
        
        Public Event RPT_DOC_EMESSIRowDeleted As RPT_DOC_EMESSIRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddRPT_DOC_EMESSIRow(ByVal row As RPT_DOC_EMESSIRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddRPT_DOC_EMESSIRow(ByVal Documento As String, ByVal __Del__data_pc__ As String, ByVal Importo As String, ByVal __N__D_d_t__ As String, ByVal Del As String, ByVal __Fattura_N__ As String, ByVal __Del__ As String) As RPT_DOC_EMESSIRow
            Dim rowRPT_DOC_EMESSIRow As RPT_DOC_EMESSIRow = CType(Me.NewRow,RPT_DOC_EMESSIRow)
            Dim columnValuesArray() As Object = New Object() {Documento, __Del__data_pc__, Importo, __N__D_d_t__, Del, __Fattura_N__, __Del__}
            rowRPT_DOC_EMESSIRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRPT_DOC_EMESSIRow)
            Return rowRPT_DOC_EMESSIRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RPT_DOC_EMESSIDataTable = CType(MyBase.Clone,RPT_DOC_EMESSIDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RPT_DOC_EMESSIDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me._column_Documento_ = MyBase.Columns("[Documento]")
            Me._column_Del__data_pc__ = MyBase.Columns("[Del (data pc)]")
            Me.columnImporto = MyBase.Columns("Importo")
            Me._column_N__D_d_t__ = MyBase.Columns("[N° D.d.t.]")
            Me._column_Del_ = MyBase.Columns("[Del]")
            Me._column_Fattura_N__ = MyBase.Columns("[Fattura N°]")
            Me._column_Del__ = MyBase.Columns("[Del.]")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me._column_Documento_ = New Global.System.Data.DataColumn("[Documento]", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._column_Documento_)
            Me._column_Del__data_pc__ = New Global.System.Data.DataColumn("[Del (data pc)]", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me._column_Del__data_pc__.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_column_Del__data_pc__")
            Me._column_Del__data_pc__.ExtendedProperties.Add("Generator_UserColumnName", "[Del (data pc)]")
            MyBase.Columns.Add(Me._column_Del__data_pc__)
            Me.columnImporto = New Global.System.Data.DataColumn("Importo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImporto)
            Me._column_N__D_d_t__ = New Global.System.Data.DataColumn("[N° D.d.t.]", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me._column_N__D_d_t__.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_column_N__D_d_t__")
            Me._column_N__D_d_t__.ExtendedProperties.Add("Generator_UserColumnName", "[N° D.d.t.]")
            MyBase.Columns.Add(Me._column_N__D_d_t__)
            Me._column_Del_ = New Global.System.Data.DataColumn("[Del]", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._column_Del_)
            Me._column_Fattura_N__ = New Global.System.Data.DataColumn("[Fattura N°]", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me._column_Fattura_N__.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_column_Fattura_N__")
            Me._column_Fattura_N__.ExtendedProperties.Add("Generator_UserColumnName", "[Fattura N°]")
            MyBase.Columns.Add(Me._column_Fattura_N__)
            Me._column_Del__ = New Global.System.Data.DataColumn("[Del.]", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me._column_Del__.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_column_Del__")
            Me._column_Del__.ExtendedProperties.Add("Generator_UserColumnName", "[Del.]")
            MyBase.Columns.Add(Me._column_Del__)
            Me._column_Documento_.Caption = "[CODICE PRODOTTO]"
            Me._column_Del__data_pc__.Caption = "[CODICE FORNITORE]"
            Me.columnImporto.Caption = "[DESCRIZIONE]"
            Me._column_N__D_d_t__.Caption = "[PREZZO VENDITA]"
            Me._column_Del_.Caption = "[PREZZO ACQUISTO]"
            Me._column_Fattura_N__.Caption = "[MARGINE IVATO]"
            Me._column_Del__.Caption = "[MARGINE NON IVATO]"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRPT_DOC_EMESSIRow() As RPT_DOC_EMESSIRow
            Return CType(Me.NewRow,RPT_DOC_EMESSIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RPT_DOC_EMESSIRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RPT_DOC_EMESSIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent RPT_DOC_EMESSIRowChanged(Me, New RPT_DOC_EMESSIRowChangeEvent(CType(e.Row,RPT_DOC_EMESSIRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent RPT_DOC_EMESSIRowChanging(Me, New RPT_DOC_EMESSIRowChangeEvent(CType(e.Row,RPT_DOC_EMESSIRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent RPT_DOC_EMESSIRowDeleted(Me, New RPT_DOC_EMESSIRowChangeEvent(CType(e.Row,RPT_DOC_EMESSIRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent RPT_DOC_EMESSIRowDeleting(Me, New RPT_DOC_EMESSIRowChangeEvent(CType(e.Row,RPT_DOC_EMESSIRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveRPT_DOC_EMESSIRow(ByVal row As RPT_DOC_EMESSIRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As SETDATI = New SETDATI()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "RPT_DOC_EMESSIDataTable"
            type.Attributes.Add(attribute2)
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
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class RPT_STAMPA_MAPPEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnNOMEPRENOTAZIONE As Global.System.Data.DataColumn
        
        Private columnNUMEROTAVOLO As Global.System.Data.DataColumn
        
        Private columnPOSTIPRENOTATI As Global.System.Data.DataColumn
        
        Private columnDATAPRENOTAZIONE As Global.System.Data.DataColumn
        
        Private columnSTATO As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RPT_STAMPA_MAPPE"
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
        Public ReadOnly Property NOMEPRENOTAZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOMEPRENOTAZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NUMEROTAVOLOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMEROTAVOLO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property POSTIPRENOTATIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPOSTIPRENOTATI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATAPRENOTAZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATAPRENOTAZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property STATOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTATO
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As RPT_STAMPA_MAPPERow
            Get
                Return CType(Me.Rows(index),RPT_STAMPA_MAPPERow)
            End Get
        End Property
        
        Public Event RPT_STAMPA_MAPPERowChanging As RPT_STAMPA_MAPPERowChangeEventHandler
        
        Public Event RPT_STAMPA_MAPPERowChanged As RPT_STAMPA_MAPPERowChangeEventHandler
        
        Public Event RPT_STAMPA_MAPPERowDeleting As RPT_STAMPA_MAPPERowChangeEventHandler
        
        Public Event RPT_STAMPA_MAPPERowDeleted As RPT_STAMPA_MAPPERowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddRPT_STAMPA_MAPPERow(ByVal row As RPT_STAMPA_MAPPERow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddRPT_STAMPA_MAPPERow(ByVal NOMEPRENOTAZIONE As String, ByVal NUMEROTAVOLO As String, ByVal POSTIPRENOTATI As String, ByVal DATAPRENOTAZIONE As Date, ByVal STATO As String) As RPT_STAMPA_MAPPERow
            Dim rowRPT_STAMPA_MAPPERow As RPT_STAMPA_MAPPERow = CType(Me.NewRow,RPT_STAMPA_MAPPERow)
            Dim columnValuesArray() As Object = New Object() {NOMEPRENOTAZIONE, NUMEROTAVOLO, POSTIPRENOTATI, DATAPRENOTAZIONE, STATO}
            rowRPT_STAMPA_MAPPERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRPT_STAMPA_MAPPERow)
            Return rowRPT_STAMPA_MAPPERow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RPT_STAMPA_MAPPEDataTable = CType(MyBase.Clone,RPT_STAMPA_MAPPEDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RPT_STAMPA_MAPPEDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnNOMEPRENOTAZIONE = MyBase.Columns("NOMEPRENOTAZIONE")
            Me.columnNUMEROTAVOLO = MyBase.Columns("NUMEROTAVOLO")
            Me.columnPOSTIPRENOTATI = MyBase.Columns("POSTIPRENOTATI")
            Me.columnDATAPRENOTAZIONE = MyBase.Columns("DATAPRENOTAZIONE")
            Me.columnSTATO = MyBase.Columns("STATO")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnNOMEPRENOTAZIONE = New Global.System.Data.DataColumn("NOMEPRENOTAZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMEPRENOTAZIONE)
            Me.columnNUMEROTAVOLO = New Global.System.Data.DataColumn("NUMEROTAVOLO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMEROTAVOLO)
            Me.columnPOSTIPRENOTATI = New Global.System.Data.DataColumn("POSTIPRENOTATI", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPOSTIPRENOTATI)
            Me.columnDATAPRENOTAZIONE = New Global.System.Data.DataColumn("DATAPRENOTAZIONE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATAPRENOTAZIONE)
            Me.columnSTATO = New Global.System.Data.DataColumn("STATO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTATO)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRPT_STAMPA_MAPPERow() As RPT_STAMPA_MAPPERow
            Return CType(Me.NewRow,RPT_STAMPA_MAPPERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RPT_STAMPA_MAPPERow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RPT_STAMPA_MAPPERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent RPT_STAMPA_MAPPERowChanged(Me, New RPT_STAMPA_MAPPERowChangeEvent(CType(e.Row,RPT_STAMPA_MAPPERow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent RPT_STAMPA_MAPPERowChanging(Me, New RPT_STAMPA_MAPPERowChangeEvent(CType(e.Row,RPT_STAMPA_MAPPERow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent RPT_STAMPA_MAPPERowDeleted(Me, New RPT_STAMPA_MAPPERowChangeEvent(CType(e.Row,RPT_STAMPA_MAPPERow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent RPT_STAMPA_MAPPERowDeleting(Me, New RPT_STAMPA_MAPPERowChangeEvent(CType(e.Row,RPT_STAMPA_MAPPERow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveRPT_STAMPA_MAPPERow(ByVal row As RPT_STAMPA_MAPPERow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
