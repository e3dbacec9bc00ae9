Option Strict Off
Option Explicit On

Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_DISTRIBUZIONEDataTable
        Inherits Global.System.Data.DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RPT_DISTRIBUZIONERow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RPT_DISTRIBUZIONERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RPT_DISTRIBUZIONERowChangedEvent) Is Nothing) Then
                RaiseEvent RPT_DISTRIBUZIONERowChanged(Me, New RPT_DISTRIBUZIONERowChangeEvent(CType(e.Row,RPT_DISTRIBUZIONERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RPT_DISTRIBUZIONERowChangingEvent) Is Nothing) Then
                RaiseEvent RPT_DISTRIBUZIONERowChanging(Me, New RPT_DISTRIBUZIONERowChangeEvent(CType(e.Row,RPT_DISTRIBUZIONERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RPT_DISTRIBUZIONERowDeletedEvent) Is Nothing) Then
                RaiseEvent RPT_DISTRIBUZIONERowDeleted(Me, New RPT_DISTRIBUZIONERowChangeEvent(CType(e.Row,RPT_DISTRIBUZIONERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RPT_DISTRIBUZIONERowDeletingEvent) Is Nothing) Then
                RaiseEvent RPT_DISTRIBUZIONERowDeleting(Me, New RPT_DISTRIBUZIONERowChangeEvent(CType(e.Row,RPT_DISTRIBUZIONERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveRPT_DISTRIBUZIONERow(ByVal row As RPT_DISTRIBUZIONERow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' This instance is created only to read the set's namespace and schema, so every call
            ' builds a fresh SETDATI.
            Dim ds As SETDATI = New SETDATI()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' Lax wildcard for zero or more XML Schema elements, so an inline schema may come
            ' before the data.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' Exactly one diffgram element is required, so the table always travels with its row
            ' states.
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' Fixed attributes let a reader match the XML back to this set's namespace and to this
            ' table type by name.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "RPT_DISTRIBUZIONEDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' A schema with the same target namespace may already be in the set. The bytes are
            ' compared so the same schema is not added twice.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' The set's own schema is written once. Each candidate is then written into
                    ' the second buffer for comparison.
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' Truncating reuses one buffer, so bytes from a longer earlier candidate
                        ' cannot stay behind and skew the length test.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Equal length is checked first, so a byte scan runs only on candidates
                        ' that could match.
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
            ' The set's schema is added when no candidate in that namespace was matched, including
            ' when the namespace was absent.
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
    Partial Public Class RPT_AGG_TABACCHIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Column fields are cached so typed accessors skip name lookups. They must be rebound with
        ''' InitVars whenever the column objects change.
        ''' </summary>
        Private columnDATA As Global.System.Data.DataColumn
        
        Private columnCODARTFOR As Global.System.Data.DataColumn
        
        Private columnPREZZO As Global.System.Data.DataColumn
        
        Private columnSTATO As Global.System.Data.DataColumn
        
        Private columnCODARTICOLO As Global.System.Data.DataColumn
        
        Private columnARTICOLO As Global.System.Data.DataColumn
        
        Private columnCODCATEGORIA As Global.System.Data.DataColumn
        
        Private columnCATEGORIA As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RPT_AGG_TABACCHI"
            ' BeginInit and EndInit bracket column creation, so the table is only finalized after
            ' all eight columns exist.
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' Each setting is copied only when it differs from the owning set's, so values the set
            ' would supply stay inherited.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by culture name rather than by reference.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are always copied. Columns are not created here, so the
            ' column fields stay Nothing until InitVars runs.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            ' The base constructor restores the columns from the stream, and InitVars then binds
            ' the cached fields to them by name.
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
        Public ReadOnly Property CODARTFORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODARTFOR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PREZZOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREZZO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property STATOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTATO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CODARTICOLOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODARTICOLO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ARTICOLOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnARTICOLO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CODCATEGORIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODCATEGORIA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CATEGORIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCATEGORIA
            End Get
        End Property
        
        ''' <summary>
        ''' Hidden from design-time property grids. It returns the same number as Rows.Count.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As RPT_AGG_TABACCHIRow
            Get
                ' The cast throws if the row at index is not an RPT_AGG_TABACCHIRow. An
                ' out-of-range index throws from the row collection.
                Return CType(Me.Rows(index),RPT_AGG_TABACCHIRow)
            End Get
        End Property
        
        Public Event RPT_AGG_TABACCHIRowChanging As RPT_AGG_TABACCHIRowChangeEventHandler
        
        Public Event RPT_AGG_TABACCHIRowChanged As RPT_AGG_TABACCHIRowChangeEventHandler
        
        Public Event RPT_AGG_TABACCHIRowDeleting As RPT_AGG_TABACCHIRowChangeEventHandler
        
        Public Event RPT_AGG_TABACCHIRowDeleted As RPT_AGG_TABACCHIRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddRPT_AGG_TABACCHIRow(ByVal row As RPT_AGG_TABACCHIRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddRPT_AGG_TABACCHIRow(ByVal DATA As String, ByVal CODARTFOR As String, ByVal PREZZO As String, ByVal STATO As String, ByVal CODARTICOLO As String, ByVal ARTICOLO As String, ByVal CODCATEGORIA As String, ByVal CATEGORIA As String) As RPT_AGG_TABACCHIRow
            Dim rowRPT_AGG_TABACCHIRow As RPT_AGG_TABACCHIRow = CType(Me.NewRow,RPT_AGG_TABACCHIRow)
            ' Values are positional. Their order must match the column order in InitClass, or each
            ' value lands in the wrong column.
            Dim columnValuesArray() As Object = New Object() {DATA, CODARTFOR, PREZZO, STATO, CODARTICOLO, ARTICOLO, CODCATEGORIA, CATEGORIA}
            ' Every argument is a String, including date and price, because every column is typed
            ' String. No parsing or validation happens here.
            rowRPT_AGG_TABACCHIRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRPT_AGG_TABACCHIRow)
            Return rowRPT_AGG_TABACCHIRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' Enumerates the live Rows collection, so items come back as DataRow and need a cast
            ' to the typed row.
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base clone produces a new instance through CreateInstance. InitVars points the
            ' clone's fields at its own columns instead of leaving stale ones.
            Dim cln As RPT_AGG_TABACCHIDataTable = CType(MyBase.Clone,RPT_AGG_TABACCHIDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' Clone and other base copies call this method, so copies keep the typed class.
            Return New RPT_AGG_TABACCHIDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnDATA = MyBase.Columns("DATA")
            Me.columnCODARTFOR = MyBase.Columns("CODARTFOR")
            Me.columnPREZZO = MyBase.Columns("PREZZO")
            Me.columnSTATO = MyBase.Columns("STATO")
            Me.columnCODARTICOLO = MyBase.Columns("CODARTICOLO")
            Me.columnARTICOLO = MyBase.Columns("ARTICOLO")
            Me.columnCODCATEGORIA = MyBase.Columns("CODCATEGORIA")
            Me.columnCATEGORIA = MyBase.Columns("CATEGORIA")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnDATA = New Global.System.Data.DataColumn("DATA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATA)
            Me.columnCODARTFOR = New Global.System.Data.DataColumn("CODARTFOR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODARTFOR)
            Me.columnPREZZO = New Global.System.Data.DataColumn("PREZZO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREZZO)
            Me.columnSTATO = New Global.System.Data.DataColumn("STATO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTATO)
            Me.columnCODARTICOLO = New Global.System.Data.DataColumn("CODARTICOLO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODARTICOLO)
            Me.columnARTICOLO = New Global.System.Data.DataColumn("ARTICOLO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnARTICOLO)
            Me.columnCODCATEGORIA = New Global.System.Data.DataColumn("CODCATEGORIA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODCATEGORIA)
            Me.columnCATEGORIA = New Global.System.Data.DataColumn("CATEGORIA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCATEGORIA)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRPT_AGG_TABACCHIRow() As RPT_AGG_TABACCHIRow
            ' NewRow goes through NewRowFromBuilder, so the cast to the typed row always holds for
            ' rows made here.
            Return CType(Me.NewRow,RPT_AGG_TABACCHIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Every row this table creates is typed, which is why the event overrides can cast
            ' e.Row directly.
            Return New RPT_AGG_TABACCHIRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RPT_AGG_TABACCHIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base handler runs first, so plain RowChanged subscribers see the change before
            ' subscribers of the typed event.
            MyBase.OnRowChanged(e)
            ' The typed event and its argument object are only built when a handler is attached.
            If (Not (Me.RPT_AGG_TABACCHIRowChangedEvent) Is Nothing) Then
                RaiseEvent RPT_AGG_TABACCHIRowChanged(Me, New RPT_AGG_TABACCHIRowChangeEvent(CType(e.Row,RPT_AGG_TABACCHIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' This is raised before the change is committed. A handler that throws stops the
            ' change after the base RowChanging handlers have already run.
            MyBase.OnRowChanging(e)
            If (Not (Me.RPT_AGG_TABACCHIRowChangingEvent) Is Nothing) Then
                RaiseEvent RPT_AGG_TABACCHIRowChanging(Me, New RPT_AGG_TABACCHIRowChangeEvent(CType(e.Row,RPT_AGG_TABACCHIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RPT_AGG_TABACCHIRowDeletedEvent) Is Nothing) Then
                RaiseEvent RPT_AGG_TABACCHIRowDeleted(Me, New RPT_AGG_TABACCHIRowChangeEvent(CType(e.Row,RPT_AGG_TABACCHIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' This is raised before the row is marked deleted, with the base RowDeleting handlers
            ' running first.
            MyBase.OnRowDeleting(e)
            If (Not (Me.RPT_AGG_TABACCHIRowDeletingEvent) Is Nothing) Then
                RaiseEvent RPT_AGG_TABACCHIRowDeleting(Me, New RPT_AGG_TABACCHIRowChangeEvent(CType(e.Row,RPT_AGG_TABACCHIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveRPT_AGG_TABACCHIRow(ByVal row As RPT_AGG_TABACCHIRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As SETDATI = New SETDATI()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' Zero or more lax XML Schema elements are allowed, so inline schema content is
            ' optional before the data.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' One diffgram element is required, carrying current and original row values.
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
            attribute2.FixedValue = "RPT_AGG_TABACCHIDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' This uses the same duplicate check as the other tables. Several typed tables share
            ' one set schema, which is added only once per schema set.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' The buffer is cleared before each candidate is written, so length and
                        ' byte comparisons only see that candidate.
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
            ' This is reached when the namespace is new or no candidate's bytes matched the set's
            ' schema.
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
    Partial Public Class RPT_RESI_FORNITIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' These fields cache the seven columns and must be rebound through InitVars whenever the
        ''' column objects are replaced.
        ''' </summary>
        Private columnTITOLO As Global.System.Data.DataColumn
        
        Private columnNUMERO As Global.System.Data.DataColumn
        
        Private columnDATAUSCITA As Global.System.Data.DataColumn
        
        Private columnPREZZONETTO As Global.System.Data.DataColumn
        
        Private columnCOPIERESE As Global.System.Data.DataColumn
        
        Private columnPREZZOVENDITA As Global.System.Data.DataColumn
        
        Private columnFORNITO As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RPT_RESI_FORNITI"
            ' Columns are created between BeginInit and EndInit, so the table is finalized only
            ' once the whole column set exists.
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' Only settings that differ from the owning set's are copied, so inherited values stay
            ' inherited.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are always copied. No columns are added here, and the
            ' cached fields stay Nothing until InitVars.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            ' The base constructor rebuilds the columns from serialized state, and InitVars
            ' reconnects the fields by name.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TITOLOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTITOLO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NUMEROColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMERO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATAUSCITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATAUSCITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PREZZONETTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREZZONETTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COPIERESEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOPIERESE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PREZZOVENDITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREZZOVENDITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FORNITOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFORNITO
            End Get
        End Property
        
        ''' <summary>
        ''' Hidden from design-time browsing. It equals Rows.Count.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As RPT_RESI_FORNITIRow
            Get
                ' The cast throws for a row of another type. An index outside the range of Rows
                ' throws from the collection.
                Return CType(Me.Rows(index),RPT_RESI_FORNITIRow)
            End Get
        End Property
        
        Public Event RPT_RESI_FORNITIRowChanging As RPT_RESI_FORNITIRowChangeEventHandler
        
        Public Event RPT_RESI_FORNITIRowChanged As RPT_RESI_FORNITIRowChangeEventHandler
        
        Public Event RPT_RESI_FORNITIRowDeleting As RPT_RESI_FORNITIRowChangeEventHandler
        
    End Class
    
End Class
