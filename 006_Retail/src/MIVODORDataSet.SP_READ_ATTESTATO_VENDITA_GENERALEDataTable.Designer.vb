Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_READ_ATTESTATO_VENDITA_DETTAGLIATODataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_READ_ATTESTATO_VENDITA_DETTAGLIATODataTable = CType(MyBase.Clone,SP_READ_ATTESTATO_VENDITA_DETTAGLIATODataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_READ_ATTESTATO_VENDITA_DETTAGLIATODataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCODICE = MyBase.Columns("CODICE")
            Me.columnDATA = MyBase.Columns("DATA")
            Me.columnTOTRIGO = MyBase.Columns("TOTRIGO")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCODICE = New Global.System.Data.DataColumn("CODICE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODICE)
            Me.columnDATA = New Global.System.Data.DataColumn("DATA", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATA)
            Me.columnTOTRIGO = New Global.System.Data.DataColumn("TOTRIGO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTRIGO)
            Me.columnCODICE.AllowDBNull = false
            Me.columnCODICE.MaxLength = 16
            Me.columnTOTRIGO.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_READ_ATTESTATO_VENDITA_DETTAGLIATORow() As SP_READ_ATTESTATO_VENDITA_DETTAGLIATORow
            Return CType(Me.NewRow,SP_READ_ATTESTATO_VENDITA_DETTAGLIATORow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_READ_ATTESTATO_VENDITA_DETTAGLIATORow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_READ_ATTESTATO_VENDITA_DETTAGLIATORow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_READ_ATTESTATO_VENDITA_DETTAGLIATORowChangedEvent) Is Nothing) Then
                RaiseEvent SP_READ_ATTESTATO_VENDITA_DETTAGLIATORowChanged(Me, New SP_READ_ATTESTATO_VENDITA_DETTAGLIATORowChangeEvent(CType(e.Row,SP_READ_ATTESTATO_VENDITA_DETTAGLIATORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_READ_ATTESTATO_VENDITA_DETTAGLIATORowChangingEvent) Is Nothing) Then
                RaiseEvent SP_READ_ATTESTATO_VENDITA_DETTAGLIATORowChanging(Me, New SP_READ_ATTESTATO_VENDITA_DETTAGLIATORowChangeEvent(CType(e.Row,SP_READ_ATTESTATO_VENDITA_DETTAGLIATORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_READ_ATTESTATO_VENDITA_DETTAGLIATORowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_READ_ATTESTATO_VENDITA_DETTAGLIATORowDeleted(Me, New SP_READ_ATTESTATO_VENDITA_DETTAGLIATORowChangeEvent(CType(e.Row,SP_READ_ATTESTATO_VENDITA_DETTAGLIATORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_READ_ATTESTATO_VENDITA_DETTAGLIATORowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_READ_ATTESTATO_VENDITA_DETTAGLIATORowDeleting(Me, New SP_READ_ATTESTATO_VENDITA_DETTAGLIATORowChangeEvent(CType(e.Row,SP_READ_ATTESTATO_VENDITA_DETTAGLIATORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_READ_ATTESTATO_VENDITA_DETTAGLIATORow(ByVal row As SP_READ_ATTESTATO_VENDITA_DETTAGLIATORow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As MIVODORDataSet = New MIVODORDataSet()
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
            attribute2.FixedValue = "SP_READ_ATTESTATO_VENDITA_DETTAGLIATODataTable"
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class SP_READ_ATTESTATO_VENDITA_GENERALEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnCODICE As Global.System.Data.DataColumn
        
        Private columnDATA As Global.System.Data.DataColumn
        
        Private columnDESCRIZIONE As Global.System.Data.DataColumn
        
        Private columnUNITA As Global.System.Data.DataColumn
        
        Private columnPREZZO As Global.System.Data.DataColumn
        
        Private columnQUANTITA As Global.System.Data.DataColumn
        
        Private columnTOTRIGO As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_READ_ATTESTATO_VENDITA_GENERALE"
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
        Public ReadOnly Property DATAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DESCRIZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UNITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUNITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PREZZOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREZZO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QUANTITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQUANTITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTRIGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTRIGO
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_READ_ATTESTATO_VENDITA_GENERALERow
            Get
                Return CType(Me.Rows(index),SP_READ_ATTESTATO_VENDITA_GENERALERow)
            End Get
        End Property
        
        Public Event SP_READ_ATTESTATO_VENDITA_GENERALERowChanging As SP_READ_ATTESTATO_VENDITA_GENERALERowChangeEventHandler
        
        Public Event SP_READ_ATTESTATO_VENDITA_GENERALERowChanged As SP_READ_ATTESTATO_VENDITA_GENERALERowChangeEventHandler
        
        Public Event SP_READ_ATTESTATO_VENDITA_GENERALERowDeleting As SP_READ_ATTESTATO_VENDITA_GENERALERowChangeEventHandler
        
        Public Event SP_READ_ATTESTATO_VENDITA_GENERALERowDeleted As SP_READ_ATTESTATO_VENDITA_GENERALERowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_READ_ATTESTATO_VENDITA_GENERALERow(ByVal row As SP_READ_ATTESTATO_VENDITA_GENERALERow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_READ_ATTESTATO_VENDITA_GENERALERow(ByVal CODICE As String, ByVal DATA As Date, ByVal DESCRIZIONE As String, ByVal UNITA As String, ByVal PREZZO As Double, ByVal QUANTITA As Double, ByVal TOTRIGO As Double) As SP_READ_ATTESTATO_VENDITA_GENERALERow
            Dim rowSP_READ_ATTESTATO_VENDITA_GENERALERow As SP_READ_ATTESTATO_VENDITA_GENERALERow = CType(Me.NewRow,SP_READ_ATTESTATO_VENDITA_GENERALERow)
            Dim columnValuesArray() As Object = New Object() {CODICE, DATA, DESCRIZIONE, UNITA, PREZZO, QUANTITA, TOTRIGO}
            rowSP_READ_ATTESTATO_VENDITA_GENERALERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_READ_ATTESTATO_VENDITA_GENERALERow)
            Return rowSP_READ_ATTESTATO_VENDITA_GENERALERow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_READ_ATTESTATO_VENDITA_GENERALEDataTable = CType(MyBase.Clone,SP_READ_ATTESTATO_VENDITA_GENERALEDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_READ_ATTESTATO_VENDITA_GENERALEDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCODICE = MyBase.Columns("CODICE")
            Me.columnDATA = MyBase.Columns("DATA")
            Me.columnDESCRIZIONE = MyBase.Columns("DESCRIZIONE")
            Me.columnUNITA = MyBase.Columns("UNITA")
            Me.columnPREZZO = MyBase.Columns("PREZZO")
            Me.columnQUANTITA = MyBase.Columns("QUANTITA")
            Me.columnTOTRIGO = MyBase.Columns("TOTRIGO")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCODICE = New Global.System.Data.DataColumn("CODICE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODICE)
            Me.columnDATA = New Global.System.Data.DataColumn("DATA", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATA)
            Me.columnDESCRIZIONE = New Global.System.Data.DataColumn("DESCRIZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIZIONE)
            Me.columnUNITA = New Global.System.Data.DataColumn("UNITA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUNITA)
            Me.columnPREZZO = New Global.System.Data.DataColumn("PREZZO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREZZO)
            Me.columnQUANTITA = New Global.System.Data.DataColumn("QUANTITA", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQUANTITA)
            Me.columnTOTRIGO = New Global.System.Data.DataColumn("TOTRIGO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTRIGO)
            Me.columnCODICE.AllowDBNull = false
            Me.columnCODICE.MaxLength = 16
            Me.columnDESCRIZIONE.MaxLength = 200
            Me.columnUNITA.MaxLength = 5
            Me.columnPREZZO.AllowDBNull = false
            Me.columnQUANTITA.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_READ_ATTESTATO_VENDITA_GENERALERow() As SP_READ_ATTESTATO_VENDITA_GENERALERow
            Return CType(Me.NewRow,SP_READ_ATTESTATO_VENDITA_GENERALERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_READ_ATTESTATO_VENDITA_GENERALERow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_READ_ATTESTATO_VENDITA_GENERALERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_READ_ATTESTATO_VENDITA_GENERALERowChangedEvent) Is Nothing) Then
                RaiseEvent SP_READ_ATTESTATO_VENDITA_GENERALERowChanged(Me, New SP_READ_ATTESTATO_VENDITA_GENERALERowChangeEvent(CType(e.Row,SP_READ_ATTESTATO_VENDITA_GENERALERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_READ_ATTESTATO_VENDITA_GENERALERowChangingEvent) Is Nothing) Then
                RaiseEvent SP_READ_ATTESTATO_VENDITA_GENERALERowChanging(Me, New SP_READ_ATTESTATO_VENDITA_GENERALERowChangeEvent(CType(e.Row,SP_READ_ATTESTATO_VENDITA_GENERALERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_READ_ATTESTATO_VENDITA_GENERALERowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_READ_ATTESTATO_VENDITA_GENERALERowDeleted(Me, New SP_READ_ATTESTATO_VENDITA_GENERALERowChangeEvent(CType(e.Row,SP_READ_ATTESTATO_VENDITA_GENERALERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_READ_ATTESTATO_VENDITA_GENERALERowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_READ_ATTESTATO_VENDITA_GENERALERowDeleting(Me, New SP_READ_ATTESTATO_VENDITA_GENERALERowChangeEvent(CType(e.Row,SP_READ_ATTESTATO_VENDITA_GENERALERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_READ_ATTESTATO_VENDITA_GENERALERow(ByVal row As SP_READ_ATTESTATO_VENDITA_GENERALERow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As MIVODORDataSet = New MIVODORDataSet()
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
            attribute2.FixedValue = "SP_READ_ATTESTATO_VENDITA_GENERALEDataTable"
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class SP_READ_ATTESTATO_VENDITA_SEMPLIFICATODataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnDESCRIZIONE As Global.System.Data.DataColumn
        
        Private columnUNITA As Global.System.Data.DataColumn
        
        Private columnPREZZO As Global.System.Data.DataColumn
        
        Private columnQUANTITA As Global.System.Data.DataColumn
        
        Private columnTOTRIGO As Global.System.Data.DataColumn
        
        Public Event SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORowChanging As SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORowChangeEventHandler
        
        Public Event SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORowChanged As SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORowChangeEventHandler
        
        Public Event SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORowDeleting As SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORowChangeEventHandler
        
        Public Event SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORowDeleted As SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORowChangeEventHandler
    End Class
    
End Class
