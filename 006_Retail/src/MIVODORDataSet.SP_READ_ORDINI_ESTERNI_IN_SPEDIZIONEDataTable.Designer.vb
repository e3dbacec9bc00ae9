Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRODOTTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRODOTTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UNITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUNITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTALE_RIGAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTALE_RIGA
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
        Default Public ReadOnly Property Item(ByVal index As Integer) As SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERow
            Get
                Return CType(Me.Rows(index),SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERow)
            End Get
        End Property
        
        Public Event SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERowChanging As SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERowChangeEventHandler
        
        Public Event SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERowChanged As SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERowChangeEventHandler
        
        Public Event SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERowDeleting As SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERowChangeEventHandler
        
        Public Event SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERowDeleted As SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERow(ByVal row As SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERow(ByVal N_ORDINE As String, ByVal FORNITORE As String, ByVal OPERATORE As String, ByVal COD_ARTICOLO As String, ByVal PRODOTTO As String, ByVal UNITA As String, ByVal QTA As String, ByVal TOTALE_RIGA As String) As SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERow
            Dim rowSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERow As SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERow = CType(Me.NewRow,SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERow)
            Dim columnValuesArray() As Object = New Object() {N_ORDINE, FORNITORE, OPERATORE, COD_ARTICOLO, PRODOTTO, UNITA, QTA, TOTALE_RIGA}
            rowSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERow)
            Return rowSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONEDataTable = CType(MyBase.Clone,SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONEDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONEDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnN_ORDINE = MyBase.Columns("N_ORDINE")
            Me.columnFORNITORE = MyBase.Columns("FORNITORE")
            Me.columnOPERATORE = MyBase.Columns("OPERATORE")
            Me.columnCOD_ARTICOLO = MyBase.Columns("COD_ARTICOLO")
            Me.columnPRODOTTO = MyBase.Columns("PRODOTTO")
            Me.columnUNITA = MyBase.Columns("UNITA")
            Me.columnQTA = MyBase.Columns("QTA")
            Me.columnTOTALE_RIGA = MyBase.Columns("TOTALE_RIGA")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnN_ORDINE = New Global.System.Data.DataColumn("N_ORDINE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnN_ORDINE)
            Me.columnFORNITORE = New Global.System.Data.DataColumn("FORNITORE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFORNITORE)
            Me.columnOPERATORE = New Global.System.Data.DataColumn("OPERATORE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOPERATORE)
            Me.columnCOD_ARTICOLO = New Global.System.Data.DataColumn("COD_ARTICOLO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOD_ARTICOLO)
            Me.columnPRODOTTO = New Global.System.Data.DataColumn("PRODOTTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRODOTTO)
            Me.columnUNITA = New Global.System.Data.DataColumn("UNITA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUNITA)
            Me.columnQTA = New Global.System.Data.DataColumn("QTA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTA)
            Me.columnTOTALE_RIGA = New Global.System.Data.DataColumn("TOTALE_RIGA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTALE_RIGA)
            Me.columnN_ORDINE.MaxLength = 100
            Me.columnFORNITORE.MaxLength = 100
            Me.columnOPERATORE.MaxLength = 100
            Me.columnCOD_ARTICOLO.MaxLength = 100
            Me.columnPRODOTTO.MaxLength = 200
            Me.columnUNITA.MaxLength = 100
            Me.columnQTA.MaxLength = 100
            Me.columnTOTALE_RIGA.MaxLength = 100
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERow() As SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERow
            Return CType(Me.NewRow,SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERowChangedEvent) Is Nothing) Then
                RaiseEvent SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERowChanged(Me, New SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERowChangeEvent(CType(e.Row,SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERowChangingEvent) Is Nothing) Then
                RaiseEvent SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERowChanging(Me, New SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERowChangeEvent(CType(e.Row,SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERowDeleted(Me, New SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERowChangeEvent(CType(e.Row,SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERowDeleting(Me, New SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERowChangeEvent(CType(e.Row,SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERow(ByVal row As SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONERow)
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
            attribute2.FixedValue = "SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONEDataTable"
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
    Partial Public Class SP_READ_ORDINI_ESTERNI_IN_EVASIONEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnN_ORDINE As Global.System.Data.DataColumn
        
        Private columnFORNITORE As Global.System.Data.DataColumn
        
        Private columnOPERATORE As Global.System.Data.DataColumn
        
        Private columnCOD_ARTICOLO As Global.System.Data.DataColumn
        
        Private columnPRODOTTO As Global.System.Data.DataColumn
        
        Private columnUNITA As Global.System.Data.DataColumn
        
        Private columnQTA As Global.System.Data.DataColumn
        
        Private columnTOTALE_RIGA As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_READ_ORDINI_ESTERNI_IN_EVASIONE"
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
        Public ReadOnly Property N_ORDINEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnN_ORDINE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FORNITOREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFORNITORE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OPERATOREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOPERATORE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COD_ARTICOLOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOD_ARTICOLO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRODOTTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRODOTTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UNITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUNITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTALE_RIGAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTALE_RIGA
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
        Default Public ReadOnly Property Item(ByVal index As Integer) As SP_READ_ORDINI_ESTERNI_IN_EVASIONERow
            Get
                Return CType(Me.Rows(index),SP_READ_ORDINI_ESTERNI_IN_EVASIONERow)
            End Get
        End Property
        
        Public Event SP_READ_ORDINI_ESTERNI_IN_EVASIONERowChanging As SP_READ_ORDINI_ESTERNI_IN_EVASIONERowChangeEventHandler
        
        Public Event SP_READ_ORDINI_ESTERNI_IN_EVASIONERowChanged As SP_READ_ORDINI_ESTERNI_IN_EVASIONERowChangeEventHandler
        
        Public Event SP_READ_ORDINI_ESTERNI_IN_EVASIONERowDeleting As SP_READ_ORDINI_ESTERNI_IN_EVASIONERowChangeEventHandler
        
        Public Event SP_READ_ORDINI_ESTERNI_IN_EVASIONERowDeleted As SP_READ_ORDINI_ESTERNI_IN_EVASIONERowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_READ_ORDINI_ESTERNI_IN_EVASIONERow(ByVal row As SP_READ_ORDINI_ESTERNI_IN_EVASIONERow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_READ_ORDINI_ESTERNI_IN_EVASIONERow(ByVal N_ORDINE As String, ByVal FORNITORE As String, ByVal OPERATORE As String, ByVal COD_ARTICOLO As String, ByVal PRODOTTO As String, ByVal UNITA As String, ByVal QTA As String, ByVal TOTALE_RIGA As String) As SP_READ_ORDINI_ESTERNI_IN_EVASIONERow
            Dim rowSP_READ_ORDINI_ESTERNI_IN_EVASIONERow As SP_READ_ORDINI_ESTERNI_IN_EVASIONERow = CType(Me.NewRow,SP_READ_ORDINI_ESTERNI_IN_EVASIONERow)
            Dim columnValuesArray() As Object = New Object() {N_ORDINE, FORNITORE, OPERATORE, COD_ARTICOLO, PRODOTTO, UNITA, QTA, TOTALE_RIGA}
            rowSP_READ_ORDINI_ESTERNI_IN_EVASIONERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_READ_ORDINI_ESTERNI_IN_EVASIONERow)
            Return rowSP_READ_ORDINI_ESTERNI_IN_EVASIONERow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_READ_ORDINI_ESTERNI_IN_EVASIONEDataTable = CType(MyBase.Clone,SP_READ_ORDINI_ESTERNI_IN_EVASIONEDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_READ_ORDINI_ESTERNI_IN_EVASIONEDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnN_ORDINE = MyBase.Columns("N_ORDINE")
            Me.columnFORNITORE = MyBase.Columns("FORNITORE")
            Me.columnOPERATORE = MyBase.Columns("OPERATORE")
            Me.columnCOD_ARTICOLO = MyBase.Columns("COD_ARTICOLO")
            Me.columnPRODOTTO = MyBase.Columns("PRODOTTO")
            Me.columnUNITA = MyBase.Columns("UNITA")
            Me.columnQTA = MyBase.Columns("QTA")
            Me.columnTOTALE_RIGA = MyBase.Columns("TOTALE_RIGA")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnN_ORDINE = New Global.System.Data.DataColumn("N_ORDINE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnN_ORDINE)
            Me.columnFORNITORE = New Global.System.Data.DataColumn("FORNITORE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFORNITORE)
            Me.columnOPERATORE = New Global.System.Data.DataColumn("OPERATORE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOPERATORE)
            Me.columnCOD_ARTICOLO = New Global.System.Data.DataColumn("COD_ARTICOLO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOD_ARTICOLO)
            Me.columnPRODOTTO = New Global.System.Data.DataColumn("PRODOTTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRODOTTO)
            Me.columnUNITA = New Global.System.Data.DataColumn("UNITA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUNITA)
            Me.columnQTA = New Global.System.Data.DataColumn("QTA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTA)
            Me.columnTOTALE_RIGA = New Global.System.Data.DataColumn("TOTALE_RIGA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTALE_RIGA)
            Me.columnN_ORDINE.MaxLength = 100
            Me.columnFORNITORE.MaxLength = 100
            Me.columnOPERATORE.MaxLength = 100
            Me.columnCOD_ARTICOLO.MaxLength = 100
            Me.columnPRODOTTO.MaxLength = 200
            Me.columnUNITA.MaxLength = 100
            Me.columnQTA.MaxLength = 100
            Me.columnTOTALE_RIGA.MaxLength = 100
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_READ_ORDINI_ESTERNI_IN_EVASIONERow() As SP_READ_ORDINI_ESTERNI_IN_EVASIONERow
            Return CType(Me.NewRow,SP_READ_ORDINI_ESTERNI_IN_EVASIONERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_READ_ORDINI_ESTERNI_IN_EVASIONERow(builder)
        End Function
        
    End Class
    
End Class
