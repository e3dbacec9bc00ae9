' Defines typed tables nested inside the SETDATI dataset: a five-column table with the string
' columns DESCRIZIONE and CODARTFOR and the decimal columns QUANTITA, PREZZOVENDITA and TOTRIGA,
' and a table of three string columns denominazione, unita and qta. Each table creates its columns
' in InitClass when built with no arguments. InitVars points the column fields at the columns by
' name after cloning or deserialization. NewRowFromBuilder makes NewRow return typed rows, and the
' overridden row-event hooks pass base row changes on as typed events. The shared
' GetTypedTableSchema describes a table for XML serialization and adds the dataset schema to the
' caller's schema set unless a byte-identical copy is already there.
Option Strict Off
Option Explicit On

Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_REPORTVALORIBOLLATIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Casts the base row at that position to the typed row. An index outside 0 to Count-1
        ''' throws from the Rows collection. The cast holds because NewRowFromBuilder makes every
        ''' row this table creates a RPT_REPORTVALORIBOLLATIRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As RPT_REPORTVALORIBOLLATIRow
            Get
                Return CType(Me.Rows(index),RPT_REPORTVALORIBOLLATIRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The four typed events below are raised from the OnRow* overrides, each after the base
        ''' DataTable event has fired. They carry the same row and action cast to the typed row
        ''' class.
        ''' </summary>
        Public Event RPT_REPORTVALORIBOLLATIRowChanging As RPT_REPORTVALORIBOLLATIRowChangeEventHandler
        
        Public Event RPT_REPORTVALORIBOLLATIRowChanged As RPT_REPORTVALORIBOLLATIRowChangeEventHandler
        
        Public Event RPT_REPORTVALORIBOLLATIRowDeleting As RPT_REPORTVALORIBOLLATIRowChangeEventHandler
        
        Public Event RPT_REPORTVALORIBOLLATIRowDeleted As RPT_REPORTVALORIBOLLATIRowChangeEventHandler
        
        ''' <summary>
        ''' The row should come from NewRPT_REPORTVALORIBOLLATIRow on this table. A row already in
        ''' the collection or owned by another table is rejected by Rows.Add.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddRPT_REPORTVALORIBOLLATIRow(ByVal row As RPT_REPORTVALORIBOLLATIRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Builds, fills and appends a row in one call. TOTRIGA is stored exactly as passed and is
        ''' not derived from QUANTITA and PREZZOVENDITA. For example, QUANTITA 2, PREZZOVENDITA 3.50
        ''' and TOTRIGA 5.00 are kept as 2, 3.50 and 5.00.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddRPT_REPORTVALORIBOLLATIRow(ByVal DESCRIZIONE As String, ByVal CODARTFOR As String, ByVal QUANTITA As Decimal, ByVal PREZZOVENDITA As Decimal, ByVal TOTRIGA As Decimal) As RPT_REPORTVALORIBOLLATIRow
            Dim rowRPT_REPORTVALORIBOLLATIRow As RPT_REPORTVALORIBOLLATIRow = CType(Me.NewRow,RPT_REPORTVALORIBOLLATIRow)
            ' Positions in this array map to columns in the order InitClass adds them, so
            ' reordering columns there means reordering values here. The ItemArray setter converts
            ' each value to its column type.
            Dim columnValuesArray() As Object = New Object() {DESCRIZIONE, CODARTFOR, QUANTITA, PREZZOVENDITA, TOTRIGA}
            rowRPT_REPORTVALORIBOLLATIRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRPT_REPORTVALORIBOLLATIRow)
            Return rowRPT_REPORTVALORIBOLLATIRow
        End Function
        
        ''' <summary>
        ''' Enumerates the base DataRow objects in collection order, so For Each over the table
        ''' yields rows that callers cast to the typed row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' Copies the schema but not the rows through the base Clone, which builds the copy via
        ''' CreateInstance. InitVars then points the copy's column fields at the copy's own columns,
        ''' so its typed accessors do not refer to this table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RPT_REPORTVALORIBOLLATIDataTable = CType(MyBase.Clone,RPT_REPORTVALORIBOLLATIDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Makes the base Clone and Copy produce this typed table instead of a plain DataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RPT_REPORTVALORIBOLLATIDataTable
        End Function
        
        ''' <summary>
        ''' Rebinds each column field to the column of the same name already in the collection. A
        ''' name that is not found leaves its field as Nothing, so any rename in InitClass must be
        ''' made here too.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnDESCRIZIONE = MyBase.Columns("DESCRIZIONE")
            Me.columnCODARTFOR = MyBase.Columns("CODARTFOR")
            Me.columnQUANTITA = MyBase.Columns("QUANTITA")
            Me.columnPREZZOVENDITA = MyBase.Columns("PREZZOVENDITA")
            Me.columnTOTRIGA = MyBase.Columns("TOTRIGA")
        End Sub
        
        ''' <summary>
        ''' Creates the five columns with no expression, mapped as XML elements, and adds them in
        ''' the order that the value-array overload of AddRPT_REPORTVALORIBOLLATIRow relies on.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnDESCRIZIONE = New Global.System.Data.DataColumn("DESCRIZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIZIONE)
            Me.columnCODARTFOR = New Global.System.Data.DataColumn("CODARTFOR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODARTFOR)
            Me.columnQUANTITA = New Global.System.Data.DataColumn("QUANTITA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQUANTITA)
            Me.columnPREZZOVENDITA = New Global.System.Data.DataColumn("PREZZOVENDITA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREZZOVENDITA)
            Me.columnTOTRIGA = New Global.System.Data.DataColumn("TOTRIGA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTRIGA)
        End Sub
        
        ''' <summary>
        ''' Gets a detached row with this table's columns and default values. It must be filled and
        ''' passed to AddRPT_REPORTVALORIBOLLATIRow before it becomes part of Rows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRPT_REPORTVALORIBOLLATIRow() As RPT_REPORTVALORIBOLLATIRow
            Return CType(Me.NewRow,RPT_REPORTVALORIBOLLATIRow)
        End Function
        
        ''' <summary>
        ''' Called by the base NewRow for every new row, this is what makes the casts in Item,
        ''' NewRPT_REPORTVALORIBOLLATIRow and the event overrides succeed.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RPT_REPORTVALORIBOLLATIRow(builder)
        End Function
        
        ''' <summary>
        ''' Tells the base class which row type to create when it builds rows internally, for
        ''' example while loading data.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RPT_REPORTVALORIBOLLATIRow)
        End Function
        
        ''' <summary>
        ''' Calls the base first so untyped RowChanged handlers run before the typed one. The typed
        ''' event is raised only when a handler is attached, which avoids allocating event arguments
        ''' for nobody.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RPT_REPORTVALORIBOLLATIRowChangedEvent) Is Nothing) Then
                RaiseEvent RPT_REPORTVALORIBOLLATIRowChanged(Me, New RPT_REPORTVALORIBOLLATIRowChangeEvent(CType(e.Row,RPT_REPORTVALORIBOLLATIRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised before a change is committed, so a handler of the typed event sees the row and
        ''' its action while the change can still be cancelled by throwing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RPT_REPORTVALORIBOLLATIRowChangingEvent) Is Nothing) Then
                RaiseEvent RPT_REPORTVALORIBOLLATIRowChanging(Me, New RPT_REPORTVALORIBOLLATIRowChangeEvent(CType(e.Row,RPT_REPORTVALORIBOLLATIRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' By the time this runs the row is deleted, so a handler reading its current column values
        ''' may get an exception from the row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RPT_REPORTVALORIBOLLATIRowDeletedEvent) Is Nothing) Then
                RaiseEvent RPT_REPORTVALORIBOLLATIRowDeleted(Me, New RPT_REPORTVALORIBOLLATIRowChangeEvent(CType(e.Row,RPT_REPORTVALORIBOLLATIRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Fires before deletion while the row's values can still be read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RPT_REPORTVALORIBOLLATIRowDeletingEvent) Is Nothing) Then
                RaiseEvent RPT_REPORTVALORIBOLLATIRowDeleting(Me, New RPT_REPORTVALORIBOLLATIRowChangeEvent(CType(e.Row,RPT_REPORTVALORIBOLLATIRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the row out of the collection at once instead of marking it Deleted, so no deleted
        ''' version is kept for AcceptChanges or RejectChanges to act on.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveRPT_REPORTVALORIBOLLATIRow(ByVal row As RPT_REPORTVALORIBOLLATIRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Named by XmlSchemaProviderAttribute, so the XML serializer calls it for this table's
        ''' type. It returns a complex type that accepts any XML Schema content plus one diffgram
        ''' element, tagged with the dataset namespace and the table type name. As a side effect it
        ''' adds the dataset schema to xs unless xs already holds one that is byte-identical.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As SETDATI = New SETDATI
            ' Allows zero or more elements from the XML Schema namespace, processed laxly, so an
            ' inline schema may or may not be present.
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            ' Requires at least one element from the diffgram namespace. Its MaxOccurs is left at
            ' the default of one.
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            ' The fixed namespace and tableTypeName attributes let a reader identify which dataset
            ' and typed table the XML belongs to.
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "RPT_REPORTVALORIBOLLATIDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' A new SETDATI is created here only to obtain its schema and namespace. Its data is
            ' never used.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Only schemas with the same target namespace can clash. If there are none, the schema
            ' is added directly below.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' The dataset schema is written once into s1. Each candidate is rewritten into
                    ' s2, which is cleared first so an earlier, longer candidate leaves no
                    ' trailing bytes.
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Streams of different length cannot match, so the byte loop runs only for
                        ' equal lengths.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Compares the streams byte by byte and stops at the first pair that
                            ' differs. With two 10-byte streams that differ at index 4, ReadByte
                            ' has moved s1 to position 5, so the check below fails and the next
                            ' candidate is tried. With no difference, s1 reaches position 10.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' Reaching the end of s1 counts as identical, and the method returns
                            ' without adding a second copy of the schema to xs.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' Closes both memory streams whether the method returns early or throws from
                    ' Write or the comparison.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Reached when no schema with this target namespace exists, or when none of them
            ' matched byte for byte.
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
    Partial Public Class RPT_CONSUMO_COMPOSTIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Column fields used by the typed accessors. They are set by InitClass in a new table and
        ''' by InitVars after cloning or deserialization.
        ''' </summary>
        Private columndenominazione As Global.System.Data.DataColumn
        
        Private columnunita As Global.System.Data.DataColumn
        
        Private columnqta As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Sets the table name, then builds the columns between BeginInit and EndInit so the column
        ''' additions are treated as one initialization.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RPT_CONSUMO_COMPOSTI"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies the naming and sizing settings of another table but not its columns or rows.
        ''' CaseSensitive, Locale and Namespace are copied only where the source overrides its
        ''' dataset's value; otherwise they stay unset and follow the dataset. The source table must
        ''' belong to a DataSet, because its DataSet is read here.
        ''' </summary>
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
            ' Prefix and MinimumCapacity are copied in every case.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' The base restores the columns and rows from the serialized data, and InitVars then finds
        ''' the restored columns by name, because InitClass is not run on this path.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property denominazioneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndenominazione
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property unitaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnunita
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property qtaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnqta
            End Get
        End Property
        
        ''' <summary>
        ''' Browsable(false) hides Count from design-time property grids. The value is the number of
        ''' rows in the collection, including rows marked Deleted that are not yet accepted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Same typed lookup as in the table above. It throws for an index outside the row range.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As RPT_CONSUMO_COMPOSTIRow
            Get
                Return CType(Me.Rows(index),RPT_CONSUMO_COMPOSTIRow)
            End Get
        End Property
        
        ''' <summary>
        ''' These events wrap the base row events in RPT_CONSUMO_COMPOSTIRow arguments and are
        ''' raised from the OnRow* overrides below.
        ''' </summary>
        Public Event RPT_CONSUMO_COMPOSTIRowChanging As RPT_CONSUMO_COMPOSTIRowChangeEventHandler
        
        Public Event RPT_CONSUMO_COMPOSTIRowChanged As RPT_CONSUMO_COMPOSTIRowChangeEventHandler
        
        Public Event RPT_CONSUMO_COMPOSTIRowDeleting As RPT_CONSUMO_COMPOSTIRowChangeEventHandler
        
        Public Event RPT_CONSUMO_COMPOSTIRowDeleted As RPT_CONSUMO_COMPOSTIRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddRPT_CONSUMO_COMPOSTIRow(ByVal row As RPT_CONSUMO_COMPOSTIRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' All three values are strings, including qta, so a numeric quantity must be converted by
        ''' the caller before it is passed. The array order denominazione, unita, qta must follow
        ''' the column order in InitClass.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddRPT_CONSUMO_COMPOSTIRow(ByVal denominazione As String, ByVal unita As String, ByVal qta As String) As RPT_CONSUMO_COMPOSTIRow
            Dim rowRPT_CONSUMO_COMPOSTIRow As RPT_CONSUMO_COMPOSTIRow = CType(Me.NewRow,RPT_CONSUMO_COMPOSTIRow)
            Dim columnValuesArray() As Object = New Object() {denominazione, unita, qta}
            rowRPT_CONSUMO_COMPOSTIRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRPT_CONSUMO_COMPOSTIRow)
            Return rowRPT_CONSUMO_COMPOSTIRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' The copy gets the schema without rows, and InitVars rebinds its three column fields to
        ''' its own columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RPT_CONSUMO_COMPOSTIDataTable = CType(MyBase.Clone,RPT_CONSUMO_COMPOSTIDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RPT_CONSUMO_COMPOSTIDataTable
        End Function
        
        ''' <summary>
        ''' Looks up the three columns by their exact lower-case names. A missing name leaves that
        ''' field as Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columndenominazione = MyBase.Columns("denominazione")
            Me.columnunita = MyBase.Columns("unita")
            Me.columnqta = MyBase.Columns("qta")
        End Sub
        
        ''' <summary>
        ''' Adds three string columns mapped as XML elements, in the order the value-array overload
        ''' of AddRPT_CONSUMO_COMPOSTIRow uses.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columndenominazione = New Global.System.Data.DataColumn("denominazione", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndenominazione)
            Me.columnunita = New Global.System.Data.DataColumn("unita", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnunita)
            Me.columnqta = New Global.System.Data.DataColumn("qta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnqta)
            ' Captions change only the display text that bound controls show. Code that looks
            ' columns up by name still uses denominazione, unita and qta.
            Me.columndenominazione.Caption = "[CODICE PRODOTTO]"
            Me.columnunita.Caption = "[CODICE FORNITORE]"
            Me.columnqta.Caption = "[DESCRIZIONE]"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRPT_CONSUMO_COMPOSTIRow() As RPT_CONSUMO_COMPOSTIRow
            Return CType(Me.NewRow,RPT_CONSUMO_COMPOSTIRow)
        End Function
        
        ''' <summary>
        ''' Ensures NewRow and data loading yield RPT_CONSUMO_COMPOSTIRow, so the casts in Item and
        ''' the events hold.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RPT_CONSUMO_COMPOSTIRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RPT_CONSUMO_COMPOSTIRow)
        End Function
        
        ''' <summary>
        ''' Typed events are raised after the base handlers, and only when a subscriber exists.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RPT_CONSUMO_COMPOSTIRowChangedEvent) Is Nothing) Then
                RaiseEvent RPT_CONSUMO_COMPOSTIRowChanged(Me, New RPT_CONSUMO_COMPOSTIRowChangeEvent(CType(e.Row,RPT_CONSUMO_COMPOSTIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RPT_CONSUMO_COMPOSTIRowChangingEvent) Is Nothing) Then
                RaiseEvent RPT_CONSUMO_COMPOSTIRowChanging(Me, New RPT_CONSUMO_COMPOSTIRowChangeEvent(CType(e.Row,RPT_CONSUMO_COMPOSTIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RPT_CONSUMO_COMPOSTIRowDeletedEvent) Is Nothing) Then
                RaiseEvent RPT_CONSUMO_COMPOSTIRowDeleted(Me, New RPT_CONSUMO_COMPOSTIRowChangeEvent(CType(e.Row,RPT_CONSUMO_COMPOSTIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RPT_CONSUMO_COMPOSTIRowDeletingEvent) Is Nothing) Then
                RaiseEvent RPT_CONSUMO_COMPOSTIRowDeleting(Me, New RPT_CONSUMO_COMPOSTIRowChangeEvent(CType(e.Row,RPT_CONSUMO_COMPOSTIRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Removes the row outright, with no deleted state left for RejectChanges to restore.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveRPT_CONSUMO_COMPOSTIRow(ByVal row As RPT_CONSUMO_COMPOSTIRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Works as the method of the same name in the table above, but tags the type with
        ''' RPT_CONSUMO_COMPOSTIDataTable. The dataset schema is still added to xs only once per
        ''' identical byte content.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As SETDATI = New SETDATI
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
            attribute2.FixedValue = "RPT_CONSUMO_COMPOSTIDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Without an existing schema in this target namespace, the comparison is skipped and
            ' the schema is added below.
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
                        ' For example, a 900-byte candidate against an 880-byte dataset schema is
                        ' skipped without comparing bytes.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Stops at the first byte pair that differs. Only a run that reaches
                            ' the end of s1 is treated as a match.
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
            ' Registers the dataset schema so later calls for any SETDATI table can find it and
            ' return without adding it again.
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
    Partial Public Class RPT_CLEAR_FIDELITYDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
    End Class
    
End Class
