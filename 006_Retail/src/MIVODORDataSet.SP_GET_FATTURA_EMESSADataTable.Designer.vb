Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_GET_DDT_EMESSIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_GET_DDT_EMESSIDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCODARTICOLO = MyBase.Columns("CODARTICOLO")
            Me.columnDESCRIZIONE = MyBase.Columns("DESCRIZIONE")
            Me.columnQUANTITA = MyBase.Columns("QUANTITA")
            Me.columnUNITA = MyBase.Columns("UNITA")
            Me.columnPREZZO = MyBase.Columns("PREZZO")
            Me.columnVARIAZIONE = MyBase.Columns("VARIAZIONE")
            Me.columnRIGO = MyBase.Columns("RIGO")
            Me.columnPIVA = MyBase.Columns("PIVA")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCODARTICOLO = New Global.System.Data.DataColumn("CODARTICOLO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODARTICOLO)
            Me.columnDESCRIZIONE = New Global.System.Data.DataColumn("DESCRIZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIZIONE)
            Me.columnQUANTITA = New Global.System.Data.DataColumn("QUANTITA", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQUANTITA)
            Me.columnUNITA = New Global.System.Data.DataColumn("UNITA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUNITA)
            Me.columnPREZZO = New Global.System.Data.DataColumn("PREZZO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREZZO)
            Me.columnVARIAZIONE = New Global.System.Data.DataColumn("VARIAZIONE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVARIAZIONE)
            Me.columnRIGO = New Global.System.Data.DataColumn("RIGO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRIGO)
            Me.columnPIVA = New Global.System.Data.DataColumn("PIVA", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPIVA)
            Me.columnCODARTICOLO.ReadOnly = true
            Me.columnCODARTICOLO.MaxLength = 16
            Me.columnDESCRIZIONE.ReadOnly = true
            Me.columnDESCRIZIONE.MaxLength = 100
            Me.columnQUANTITA.ReadOnly = true
            Me.columnUNITA.ReadOnly = true
            Me.columnUNITA.MaxLength = 5
            Me.columnPREZZO.ReadOnly = true
            Me.columnVARIAZIONE.ReadOnly = true
            Me.columnRIGO.ReadOnly = true
            Me.columnPIVA.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_GET_DDT_EMESSIRow() As SP_GET_DDT_EMESSIRow
            Return CType(Me.NewRow,SP_GET_DDT_EMESSIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_GET_DDT_EMESSIRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_GET_DDT_EMESSIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_GET_DDT_EMESSIRowChangedEvent) Is Nothing) Then
                RaiseEvent SP_GET_DDT_EMESSIRowChanged(Me, New SP_GET_DDT_EMESSIRowChangeEvent(CType(e.Row,SP_GET_DDT_EMESSIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_GET_DDT_EMESSIRowChangingEvent) Is Nothing) Then
                RaiseEvent SP_GET_DDT_EMESSIRowChanging(Me, New SP_GET_DDT_EMESSIRowChangeEvent(CType(e.Row,SP_GET_DDT_EMESSIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_GET_DDT_EMESSIRowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_GET_DDT_EMESSIRowDeleted(Me, New SP_GET_DDT_EMESSIRowChangeEvent(CType(e.Row,SP_GET_DDT_EMESSIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_GET_DDT_EMESSIRowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_GET_DDT_EMESSIRowDeleting(Me, New SP_GET_DDT_EMESSIRowChangeEvent(CType(e.Row,SP_GET_DDT_EMESSIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_GET_DDT_EMESSIRow(ByVal row As SP_GET_DDT_EMESSIRow)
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
            attribute2.FixedValue = "SP_GET_DDT_EMESSIDataTable"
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
    Partial Public Class SP_GET_FATTURA_EMESSADataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnCODARTICOLO As Global.System.Data.DataColumn
        
        Private columnDESCRIZIONE As Global.System.Data.DataColumn
        
        Private columnQUANTITA As Global.System.Data.DataColumn
        
        Private columnUNITA As Global.System.Data.DataColumn
        
        Private columnPREZZO As Global.System.Data.DataColumn
        
        Private columnVARIAZIONE As Global.System.Data.DataColumn
        
        Private columnRIGO As Global.System.Data.DataColumn
        
        Private columnPIVA As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_GET_FATTURA_EMESSA"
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
        Public ReadOnly Property CODARTICOLOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODARTICOLO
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
        Public ReadOnly Property VARIAZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVARIAZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RIGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRIGO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PIVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPIVA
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_GET_FATTURA_EMESSARow
            Get
                Return CType(Me.Rows(index),SP_GET_FATTURA_EMESSARow)
            End Get
        End Property
        
        Public Event SP_GET_FATTURA_EMESSARowChanging As SP_GET_FATTURA_EMESSARowChangeEventHandler
        
        Public Event SP_GET_FATTURA_EMESSARowChanged As SP_GET_FATTURA_EMESSARowChangeEventHandler
        
        Public Event SP_GET_FATTURA_EMESSARowDeleting As SP_GET_FATTURA_EMESSARowChangeEventHandler
        
        Public Event SP_GET_FATTURA_EMESSARowDeleted As SP_GET_FATTURA_EMESSARowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_GET_FATTURA_EMESSARow(ByVal row As SP_GET_FATTURA_EMESSARow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_GET_FATTURA_EMESSARow(ByVal CODARTICOLO As String, ByVal DESCRIZIONE As String, ByVal QUANTITA As Double, ByVal UNITA As String, ByVal PREZZO As Double, ByVal VARIAZIONE As Double, ByVal RIGO As Double, ByVal PIVA As Double) As SP_GET_FATTURA_EMESSARow
            Dim rowSP_GET_FATTURA_EMESSARow As SP_GET_FATTURA_EMESSARow = CType(Me.NewRow,SP_GET_FATTURA_EMESSARow)
            Dim columnValuesArray() As Object = New Object() {CODARTICOLO, DESCRIZIONE, QUANTITA, UNITA, PREZZO, VARIAZIONE, RIGO, PIVA}
            rowSP_GET_FATTURA_EMESSARow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_GET_FATTURA_EMESSARow)
            Return rowSP_GET_FATTURA_EMESSARow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_GET_FATTURA_EMESSADataTable = CType(MyBase.Clone,SP_GET_FATTURA_EMESSADataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_GET_FATTURA_EMESSADataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCODARTICOLO = MyBase.Columns("CODARTICOLO")
            Me.columnDESCRIZIONE = MyBase.Columns("DESCRIZIONE")
            Me.columnQUANTITA = MyBase.Columns("QUANTITA")
            Me.columnUNITA = MyBase.Columns("UNITA")
            Me.columnPREZZO = MyBase.Columns("PREZZO")
            Me.columnVARIAZIONE = MyBase.Columns("VARIAZIONE")
            Me.columnRIGO = MyBase.Columns("RIGO")
            Me.columnPIVA = MyBase.Columns("PIVA")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCODARTICOLO = New Global.System.Data.DataColumn("CODARTICOLO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODARTICOLO)
            Me.columnDESCRIZIONE = New Global.System.Data.DataColumn("DESCRIZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIZIONE)
            Me.columnQUANTITA = New Global.System.Data.DataColumn("QUANTITA", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQUANTITA)
            Me.columnUNITA = New Global.System.Data.DataColumn("UNITA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUNITA)
            Me.columnPREZZO = New Global.System.Data.DataColumn("PREZZO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREZZO)
            Me.columnVARIAZIONE = New Global.System.Data.DataColumn("VARIAZIONE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVARIAZIONE)
            Me.columnRIGO = New Global.System.Data.DataColumn("RIGO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRIGO)
            Me.columnPIVA = New Global.System.Data.DataColumn("PIVA", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPIVA)
            Me.columnCODARTICOLO.ReadOnly = true
            Me.columnCODARTICOLO.MaxLength = 16
            Me.columnDESCRIZIONE.ReadOnly = true
            Me.columnDESCRIZIONE.MaxLength = 100
            Me.columnQUANTITA.ReadOnly = true
            Me.columnUNITA.ReadOnly = true
            Me.columnUNITA.MaxLength = 5
            Me.columnPREZZO.ReadOnly = true
            Me.columnVARIAZIONE.ReadOnly = true
            Me.columnRIGO.ReadOnly = true
            Me.columnPIVA.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_GET_FATTURA_EMESSARow() As SP_GET_FATTURA_EMESSARow
            Return CType(Me.NewRow,SP_GET_FATTURA_EMESSARow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_GET_FATTURA_EMESSARow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_GET_FATTURA_EMESSARow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_GET_FATTURA_EMESSARowChangedEvent) Is Nothing) Then
                RaiseEvent SP_GET_FATTURA_EMESSARowChanged(Me, New SP_GET_FATTURA_EMESSARowChangeEvent(CType(e.Row,SP_GET_FATTURA_EMESSARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_GET_FATTURA_EMESSARowChangingEvent) Is Nothing) Then
                RaiseEvent SP_GET_FATTURA_EMESSARowChanging(Me, New SP_GET_FATTURA_EMESSARowChangeEvent(CType(e.Row,SP_GET_FATTURA_EMESSARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_GET_FATTURA_EMESSARowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_GET_FATTURA_EMESSARowDeleted(Me, New SP_GET_FATTURA_EMESSARowChangeEvent(CType(e.Row,SP_GET_FATTURA_EMESSARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_GET_FATTURA_EMESSARowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_GET_FATTURA_EMESSARowDeleting(Me, New SP_GET_FATTURA_EMESSARowChangeEvent(CType(e.Row,SP_GET_FATTURA_EMESSARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_GET_FATTURA_EMESSARow(ByVal row As SP_GET_FATTURA_EMESSARow)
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
            attribute2.FixedValue = "SP_GET_FATTURA_EMESSADataTable"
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
    Partial Public Class SP_GET_RICEVUTA_FISCALEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnCODARTICOLO As Global.System.Data.DataColumn
        
        Private columnDESCRIZIONE As Global.System.Data.DataColumn
        
        Private columnQUANTITA As Global.System.Data.DataColumn
        
        Private columnUNITA As Global.System.Data.DataColumn
        
        Private columnPREZZO As Global.System.Data.DataColumn
        
        Private columnVARIAZIONE As Global.System.Data.DataColumn
        
        Private columnRIGO As Global.System.Data.DataColumn
        
        Private columnPIVA As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_GET_RICEVUTA_FISCALE"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
    End Class
    
End Class
