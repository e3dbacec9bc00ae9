Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_READ_ORDINEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTRIGAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTRIGA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PERCENTUALEIVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPERCENTUALEIVA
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
        Default Public ReadOnly Property Item(ByVal index As Integer) As SP_READ_ORDINERow
            Get
                Return CType(Me.Rows(index),SP_READ_ORDINERow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_READ_ORDINERow(ByVal row As SP_READ_ORDINERow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_READ_ORDINERow(ByVal CODARTFOR As String, ByVal DESCRIZIONE As String, ByVal QTA As Double, ByVal UDM As String, ByVal PRZUNITARIO As Double, ByVal TOTRIGA As Double, ByVal PERCENTUALEIVA As Byte) As SP_READ_ORDINERow
            Dim rowSP_READ_ORDINERow As SP_READ_ORDINERow = CType(Me.NewRow,SP_READ_ORDINERow)
            Dim columnValuesArray As Object() = New Object() {CODARTFOR, DESCRIZIONE, QTA, UDM, PRZUNITARIO, TOTRIGA, PERCENTUALEIVA}
            rowSP_READ_ORDINERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_READ_ORDINERow)
            Return rowSP_READ_ORDINERow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_READ_ORDINEDataTable = CType(MyBase.Clone,SP_READ_ORDINEDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_READ_ORDINEDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCODARTFOR = MyBase.Columns("CODARTFOR")
            Me.columnDESCRIZIONE = MyBase.Columns("DESCRIZIONE")
            Me.columnQTA = MyBase.Columns("QTA")
            Me.columnUDM = MyBase.Columns("UDM")
            Me.columnPRZUNITARIO = MyBase.Columns("PRZUNITARIO")
            Me.columnTOTRIGA = MyBase.Columns("TOTRIGA")
            Me.columnPERCENTUALEIVA = MyBase.Columns("PERCENTUALEIVA")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCODARTFOR = New Global.System.Data.DataColumn("CODARTFOR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODARTFOR)
            Me.columnDESCRIZIONE = New Global.System.Data.DataColumn("DESCRIZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIZIONE)
            Me.columnQTA = New Global.System.Data.DataColumn("QTA", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTA)
            Me.columnUDM = New Global.System.Data.DataColumn("UDM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUDM)
            Me.columnPRZUNITARIO = New Global.System.Data.DataColumn("PRZUNITARIO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRZUNITARIO)
            Me.columnTOTRIGA = New Global.System.Data.DataColumn("TOTRIGA", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTRIGA)
            Me.columnPERCENTUALEIVA = New Global.System.Data.DataColumn("PERCENTUALEIVA", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENTUALEIVA)
            Me.columnCODARTFOR.MaxLength = 16
            Me.columnDESCRIZIONE.MaxLength = 200
            Me.columnUDM.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_READ_ORDINERow() As SP_READ_ORDINERow
            Return CType(Me.NewRow,SP_READ_ORDINERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_READ_ORDINERow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_READ_ORDINERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_READ_ORDINERowChangedEvent) Is Nothing) Then
                RaiseEvent SP_READ_ORDINERowChanged(Me, New SP_READ_ORDINERowChangeEvent(CType(e.Row,SP_READ_ORDINERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_READ_ORDINERowChangingEvent) Is Nothing) Then
                RaiseEvent SP_READ_ORDINERowChanging(Me, New SP_READ_ORDINERowChangeEvent(CType(e.Row,SP_READ_ORDINERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_READ_ORDINERowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_READ_ORDINERowDeleted(Me, New SP_READ_ORDINERowChangeEvent(CType(e.Row,SP_READ_ORDINERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_READ_ORDINERowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_READ_ORDINERowDeleting(Me, New SP_READ_ORDINERowChangeEvent(CType(e.Row,SP_READ_ORDINERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_READ_ORDINERow(ByVal row As SP_READ_ORDINERow)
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
            attribute2.FixedValue = "SP_READ_ORDINEDataTable"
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
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SP_GET_CARTA_VALORI_EMESSADataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnQUANTITA As Global.System.Data.DataColumn
        
        Private columnDESCRIZIONE As Global.System.Data.DataColumn
        
        Private columnVALOREUNITARIO As Global.System.Data.DataColumn
        
        Private columnIMPORTO As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_GET_CARTA_VALORI_EMESSA"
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
        Public ReadOnly Property QUANTITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQUANTITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DESCRIZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VALOREUNITARIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVALOREUNITARIO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IMPORTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMPORTO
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
        Default Public ReadOnly Property Item(ByVal index As Integer) As SP_GET_CARTA_VALORI_EMESSARow
            Get
                Return CType(Me.Rows(index),SP_GET_CARTA_VALORI_EMESSARow)
            End Get
        End Property
        
        Public Event SP_GET_CARTA_VALORI_EMESSARowChanging As SP_GET_CARTA_VALORI_EMESSARowChangeEventHandler
        
        Public Event SP_GET_CARTA_VALORI_EMESSARowChanged As SP_GET_CARTA_VALORI_EMESSARowChangeEventHandler
        
        Public Event SP_GET_CARTA_VALORI_EMESSARowDeleting As SP_GET_CARTA_VALORI_EMESSARowChangeEventHandler
        
        Public Event SP_GET_CARTA_VALORI_EMESSARowDeleted As SP_GET_CARTA_VALORI_EMESSARowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_GET_CARTA_VALORI_EMESSARow(ByVal row As SP_GET_CARTA_VALORI_EMESSARow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_GET_CARTA_VALORI_EMESSARow(ByVal QUANTITA As Double, ByVal DESCRIZIONE As String, ByVal VALOREUNITARIO As Double, ByVal IMPORTO As Double) As SP_GET_CARTA_VALORI_EMESSARow
            Dim rowSP_GET_CARTA_VALORI_EMESSARow As SP_GET_CARTA_VALORI_EMESSARow = CType(Me.NewRow,SP_GET_CARTA_VALORI_EMESSARow)
            Dim columnValuesArray As Object() = New Object() {QUANTITA, DESCRIZIONE, VALOREUNITARIO, IMPORTO}
            rowSP_GET_CARTA_VALORI_EMESSARow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_GET_CARTA_VALORI_EMESSARow)
            Return rowSP_GET_CARTA_VALORI_EMESSARow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_GET_CARTA_VALORI_EMESSADataTable = CType(MyBase.Clone,SP_GET_CARTA_VALORI_EMESSADataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_GET_CARTA_VALORI_EMESSADataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnQUANTITA = MyBase.Columns("QUANTITA")
            Me.columnDESCRIZIONE = MyBase.Columns("DESCRIZIONE")
            Me.columnVALOREUNITARIO = MyBase.Columns("VALOREUNITARIO")
            Me.columnIMPORTO = MyBase.Columns("IMPORTO")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnQUANTITA = New Global.System.Data.DataColumn("QUANTITA", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQUANTITA)
            Me.columnDESCRIZIONE = New Global.System.Data.DataColumn("DESCRIZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIZIONE)
            Me.columnVALOREUNITARIO = New Global.System.Data.DataColumn("VALOREUNITARIO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVALOREUNITARIO)
            Me.columnIMPORTO = New Global.System.Data.DataColumn("IMPORTO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMPORTO)
            Me.columnQUANTITA.AllowDBNull = false
            Me.columnDESCRIZIONE.AllowDBNull = false
            Me.columnDESCRIZIONE.MaxLength = 100
            Me.columnVALOREUNITARIO.AllowDBNull = false
            Me.columnIMPORTO.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_GET_CARTA_VALORI_EMESSARow() As SP_GET_CARTA_VALORI_EMESSARow
            Return CType(Me.NewRow,SP_GET_CARTA_VALORI_EMESSARow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_GET_CARTA_VALORI_EMESSARow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_GET_CARTA_VALORI_EMESSARow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_GET_CARTA_VALORI_EMESSARowChangedEvent) Is Nothing) Then
                RaiseEvent SP_GET_CARTA_VALORI_EMESSARowChanged(Me, New SP_GET_CARTA_VALORI_EMESSARowChangeEvent(CType(e.Row,SP_GET_CARTA_VALORI_EMESSARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_GET_CARTA_VALORI_EMESSARowChangingEvent) Is Nothing) Then
                RaiseEvent SP_GET_CARTA_VALORI_EMESSARowChanging(Me, New SP_GET_CARTA_VALORI_EMESSARowChangeEvent(CType(e.Row,SP_GET_CARTA_VALORI_EMESSARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_GET_CARTA_VALORI_EMESSARowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_GET_CARTA_VALORI_EMESSARowDeleted(Me, New SP_GET_CARTA_VALORI_EMESSARowChangeEvent(CType(e.Row,SP_GET_CARTA_VALORI_EMESSARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_GET_CARTA_VALORI_EMESSARowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_GET_CARTA_VALORI_EMESSARowDeleting(Me, New SP_GET_CARTA_VALORI_EMESSARowChangeEvent(CType(e.Row,SP_GET_CARTA_VALORI_EMESSARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_GET_CARTA_VALORI_EMESSARow(ByVal row As SP_GET_CARTA_VALORI_EMESSARow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
