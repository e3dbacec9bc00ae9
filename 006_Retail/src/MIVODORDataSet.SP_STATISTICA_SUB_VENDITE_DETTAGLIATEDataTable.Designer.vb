Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_READ_ORDINE_LOGISTADataTable
        Inherits Global.System.Data.DataTable
        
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
            attribute2.FixedValue = "SP_READ_ORDINE_LOGISTADataTable"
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
    Partial Public Class SP_STATISTICA_SUB_VENDITE_DETTAGLIATEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnDESCRIZIONE As Global.System.Data.DataColumn
        
        Private columnPREZZO As Global.System.Data.DataColumn
        
        Private columnDURATA As Global.System.Data.DataColumn
        
        Private columnQUANTITA As Global.System.Data.DataColumn
        
        Private columnTOTALERIGA As Global.System.Data.DataColumn
        
        Private columnCODIMPEGNO As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_STATISTICA_SUB_VENDITE_DETTAGLIATE"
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
        Public ReadOnly Property DESCRIZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PREZZOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREZZO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DURATAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDURATA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QUANTITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQUANTITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTALERIGAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTALERIGA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CODIMPEGNOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIMPEGNO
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_STATISTICA_SUB_VENDITE_DETTAGLIATERow
            Get
                Return CType(Me.Rows(index),SP_STATISTICA_SUB_VENDITE_DETTAGLIATERow)
            End Get
        End Property
        
        Public Event SP_STATISTICA_SUB_VENDITE_DETTAGLIATERowChanging As SP_STATISTICA_SUB_VENDITE_DETTAGLIATERowChangeEventHandler
        
        Public Event SP_STATISTICA_SUB_VENDITE_DETTAGLIATERowChanged As SP_STATISTICA_SUB_VENDITE_DETTAGLIATERowChangeEventHandler
        
        Public Event SP_STATISTICA_SUB_VENDITE_DETTAGLIATERowDeleting As SP_STATISTICA_SUB_VENDITE_DETTAGLIATERowChangeEventHandler
        
        Public Event SP_STATISTICA_SUB_VENDITE_DETTAGLIATERowDeleted As SP_STATISTICA_SUB_VENDITE_DETTAGLIATERowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_STATISTICA_SUB_VENDITE_DETTAGLIATERow(ByVal row As SP_STATISTICA_SUB_VENDITE_DETTAGLIATERow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_STATISTICA_SUB_VENDITE_DETTAGLIATERow(ByVal DESCRIZIONE As String, ByVal PREZZO As Double, ByVal DURATA As String, ByVal QUANTITA As Integer, ByVal TOTALERIGA As Double, ByVal CODIMPEGNO As String) As SP_STATISTICA_SUB_VENDITE_DETTAGLIATERow
            Dim rowSP_STATISTICA_SUB_VENDITE_DETTAGLIATERow As SP_STATISTICA_SUB_VENDITE_DETTAGLIATERow = CType(Me.NewRow,SP_STATISTICA_SUB_VENDITE_DETTAGLIATERow)
            Dim columnValuesArray() As Object = New Object() {DESCRIZIONE, PREZZO, DURATA, QUANTITA, TOTALERIGA, CODIMPEGNO}
            rowSP_STATISTICA_SUB_VENDITE_DETTAGLIATERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_STATISTICA_SUB_VENDITE_DETTAGLIATERow)
            Return rowSP_STATISTICA_SUB_VENDITE_DETTAGLIATERow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_STATISTICA_SUB_VENDITE_DETTAGLIATEDataTable = CType(MyBase.Clone,SP_STATISTICA_SUB_VENDITE_DETTAGLIATEDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_STATISTICA_SUB_VENDITE_DETTAGLIATEDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnDESCRIZIONE = MyBase.Columns("DESCRIZIONE")
            Me.columnPREZZO = MyBase.Columns("PREZZO")
            Me.columnDURATA = MyBase.Columns("DURATA")
            Me.columnQUANTITA = MyBase.Columns("QUANTITA")
            Me.columnTOTALERIGA = MyBase.Columns("TOTALERIGA")
            Me.columnCODIMPEGNO = MyBase.Columns("CODIMPEGNO")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnDESCRIZIONE = New Global.System.Data.DataColumn("DESCRIZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIZIONE)
            Me.columnPREZZO = New Global.System.Data.DataColumn("PREZZO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREZZO)
            Me.columnDURATA = New Global.System.Data.DataColumn("DURATA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDURATA)
            Me.columnQUANTITA = New Global.System.Data.DataColumn("QUANTITA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQUANTITA)
            Me.columnTOTALERIGA = New Global.System.Data.DataColumn("TOTALERIGA", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTALERIGA)
            Me.columnCODIMPEGNO = New Global.System.Data.DataColumn("CODIMPEGNO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIMPEGNO)
            Me.columnDESCRIZIONE.ReadOnly = true
            Me.columnDESCRIZIONE.MaxLength = 250
            Me.columnPREZZO.ReadOnly = true
            Me.columnDURATA.ReadOnly = true
            Me.columnDURATA.MaxLength = 21
            Me.columnQUANTITA.ReadOnly = true
            Me.columnTOTALERIGA.ReadOnly = true
            Me.columnCODIMPEGNO.ReadOnly = true
            Me.columnCODIMPEGNO.MaxLength = 16
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_STATISTICA_SUB_VENDITE_DETTAGLIATERow() As SP_STATISTICA_SUB_VENDITE_DETTAGLIATERow
            Return CType(Me.NewRow,SP_STATISTICA_SUB_VENDITE_DETTAGLIATERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_STATISTICA_SUB_VENDITE_DETTAGLIATERow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_STATISTICA_SUB_VENDITE_DETTAGLIATERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_STATISTICA_SUB_VENDITE_DETTAGLIATERowChangedEvent) Is Nothing) Then
                RaiseEvent SP_STATISTICA_SUB_VENDITE_DETTAGLIATERowChanged(Me, New SP_STATISTICA_SUB_VENDITE_DETTAGLIATERowChangeEvent(CType(e.Row,SP_STATISTICA_SUB_VENDITE_DETTAGLIATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_STATISTICA_SUB_VENDITE_DETTAGLIATERowChangingEvent) Is Nothing) Then
                RaiseEvent SP_STATISTICA_SUB_VENDITE_DETTAGLIATERowChanging(Me, New SP_STATISTICA_SUB_VENDITE_DETTAGLIATERowChangeEvent(CType(e.Row,SP_STATISTICA_SUB_VENDITE_DETTAGLIATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_STATISTICA_SUB_VENDITE_DETTAGLIATERowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_STATISTICA_SUB_VENDITE_DETTAGLIATERowDeleted(Me, New SP_STATISTICA_SUB_VENDITE_DETTAGLIATERowChangeEvent(CType(e.Row,SP_STATISTICA_SUB_VENDITE_DETTAGLIATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_STATISTICA_SUB_VENDITE_DETTAGLIATERowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_STATISTICA_SUB_VENDITE_DETTAGLIATERowDeleting(Me, New SP_STATISTICA_SUB_VENDITE_DETTAGLIATERowChangeEvent(CType(e.Row,SP_STATISTICA_SUB_VENDITE_DETTAGLIATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_STATISTICA_SUB_VENDITE_DETTAGLIATERow(ByVal row As SP_STATISTICA_SUB_VENDITE_DETTAGLIATERow)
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
            attribute2.FixedValue = "SP_STATISTICA_SUB_VENDITE_DETTAGLIATEDataTable"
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
    Partial Public Class SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnDATA As Global.System.Data.DataColumn
        
        Private columnIMPEGNO As Global.System.Data.DataColumn
        
        Private columnSCO_MAG As Global.System.Data.DataColumn
        
        Private columnCONVENZIONE As Global.System.Data.DataColumn
        
        Private columnPACCHETTO As Global.System.Data.DataColumn
        
        Private columnIMPORTO As Global.System.Data.DataColumn
        
        Private columnCLIENTE As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE"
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
        Public ReadOnly Property CLIENTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCLIENTE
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERow
            Get
                Return CType(Me.Rows(index),SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERow)
            End Get
        End Property
        
        Public Event SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERowChanging As SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERowChangeEventHandler
        
        Public Event SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERowChanged As SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATERowChangeEventHandler
        
    End Class
    
End Class
