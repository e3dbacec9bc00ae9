Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Public Event SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERowDeleting As SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERowChangeEventHandler
        
        Public Event SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERowDeleted As SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERowChangeEventHandler
        
        '''<summary>
        '''Adds a SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERow object to the 
        '''SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATEDataTable.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERow(ByVal row As SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERow(ByVal DATA As Date, ByVal IMPEGNO As String, ByVal SCO_MAG As Double, ByVal CONVENZIONE As Double, ByVal PACCHETTO As Double, ByVal IMPORTO As Double, ByVal CLIENTE As String) As SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERow
            Dim rowSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERow As SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERow = CType(Me.NewRow,SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERow)
            Dim columnValuesArray() As Object = New Object() {DATA, IMPEGNO, SCO_MAG, CONVENZIONE, PACCHETTO, IMPORTO, CLIENTE}
            rowSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERow)
            Return rowSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATEDataTable = CType(MyBase.Clone,SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATEDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATEDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnDATA = MyBase.Columns("DATA")
            Me.columnIMPEGNO = MyBase.Columns("IMPEGNO")
            Me.columnSCO_MAG = MyBase.Columns("SCO_MAG")
            Me.columnCONVENZIONE = MyBase.Columns("CONVENZIONE")
            Me.columnPACCHETTO = MyBase.Columns("PACCHETTO")
            Me.columnIMPORTO = MyBase.Columns("IMPORTO")
            Me.columnCLIENTE = MyBase.Columns("CLIENTE")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnDATA = New Global.System.Data.DataColumn("DATA", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATA)
            Me.columnIMPEGNO = New Global.System.Data.DataColumn("IMPEGNO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMPEGNO)
            Me.columnSCO_MAG = New Global.System.Data.DataColumn("SCO_MAG", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSCO_MAG)
            Me.columnCONVENZIONE = New Global.System.Data.DataColumn("CONVENZIONE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONVENZIONE)
            Me.columnPACCHETTO = New Global.System.Data.DataColumn("PACCHETTO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPACCHETTO)
            Me.columnIMPORTO = New Global.System.Data.DataColumn("IMPORTO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMPORTO)
            Me.columnCLIENTE = New Global.System.Data.DataColumn("CLIENTE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCLIENTE)
            Me.columnDATA.AllowDBNull = false
            Me.columnIMPEGNO.AllowDBNull = false
            Me.columnIMPEGNO.MaxLength = 16
            Me.columnSCO_MAG.AllowDBNull = false
            Me.columnCONVENZIONE.AllowDBNull = false
            Me.columnPACCHETTO.AllowDBNull = false
            Me.columnIMPORTO.ReadOnly = true
            Me.columnCLIENTE.MaxLength = 200
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERow() As SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERow
            Return CType(Me.NewRow,SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERowChangedEvent) Is Nothing) Then
                RaiseEvent SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERowChanged(Me, New SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERowChangeEvent(CType(e.Row,SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERowChangingEvent) Is Nothing) Then
                RaiseEvent SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERowChanging(Me, New SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERowChangeEvent(CType(e.Row,SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERowDeleted(Me, New SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERowChangeEvent(CType(e.Row,SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERowDeleting(Me, New SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERowChangeEvent(CType(e.Row,SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERow(ByVal row As SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As MIVODORDataSet = New MIVODORDataSet
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATEDataTable"
            type.Attributes.Add(attribute2)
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
    Partial Public Class SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnDATA As Global.System.Data.DataColumn
        
        Private columnIMPEGNO As Global.System.Data.DataColumn
        
        Private columnSCO_MAG As Global.System.Data.DataColumn
        
        Private columnCONVENZIONE As Global.System.Data.DataColumn
        
        Private columnPACCHETTO As Global.System.Data.DataColumn
        
        Private columnIMPORTO As Global.System.Data.DataColumn
        
        Private columnTOTOMBRELLONI As Global.System.Data.DataColumn
        
        Private columnTOTCABINE As Global.System.Data.DataColumn
        
        Private columnTOTSITI As Global.System.Data.DataColumn
        
        Private columnTOTACCESSORI As Global.System.Data.DataColumn
        
        Private columnTOTINGRESSI As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE"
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
        Public ReadOnly Property DATAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IMPEGNOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMPEGNO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SCO_MAGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSCO_MAG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CONVENZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONVENZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PACCHETTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPACCHETTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IMPORTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMPORTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTOMBRELLONIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTOMBRELLONI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTCABINEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTCABINE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTSITIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTSITI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTACCESSORIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTACCESSORI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTINGRESSIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTINGRESSI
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERow
            Get
                Return CType(Me.Rows(index),SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERow)
            End Get
        End Property
        
        Public Event SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERowChanging As SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERowChangeEventHandler
        
        Public Event SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERowChanged As SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERowChangeEventHandler
        
        Public Event SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERowDeleting As SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERowChangeEventHandler
        
        Public Event SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERowDeleted As SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERow(ByVal row As SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERow(ByVal DATA As Date, ByVal IMPEGNO As String, ByVal SCO_MAG As Double, ByVal CONVENZIONE As Double, ByVal PACCHETTO As Double, ByVal IMPORTO As Double, ByVal TOTOMBRELLONI As Double, ByVal TOTCABINE As Double, ByVal TOTSITI As Double, ByVal TOTACCESSORI As Double, ByVal TOTINGRESSI As Double) As SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERow
            Dim rowSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERow As SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERow = CType(Me.NewRow,SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERow)
            Dim columnValuesArray() As Object = New Object() {DATA, IMPEGNO, SCO_MAG, CONVENZIONE, PACCHETTO, IMPORTO, TOTOMBRELLONI, TOTCABINE, TOTSITI, TOTACCESSORI, TOTINGRESSI}
            rowSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERow)
            Return rowSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATEDataTable = CType(MyBase.Clone,SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATEDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATEDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnDATA = MyBase.Columns("DATA")
            Me.columnIMPEGNO = MyBase.Columns("IMPEGNO")
            Me.columnSCO_MAG = MyBase.Columns("SCO_MAG")
            Me.columnCONVENZIONE = MyBase.Columns("CONVENZIONE")
            Me.columnPACCHETTO = MyBase.Columns("PACCHETTO")
            Me.columnIMPORTO = MyBase.Columns("IMPORTO")
            Me.columnTOTOMBRELLONI = MyBase.Columns("TOTOMBRELLONI")
            Me.columnTOTCABINE = MyBase.Columns("TOTCABINE")
            Me.columnTOTSITI = MyBase.Columns("TOTSITI")
            Me.columnTOTACCESSORI = MyBase.Columns("TOTACCESSORI")
            Me.columnTOTINGRESSI = MyBase.Columns("TOTINGRESSI")
        End Sub
        
    End Class
    
End Class
