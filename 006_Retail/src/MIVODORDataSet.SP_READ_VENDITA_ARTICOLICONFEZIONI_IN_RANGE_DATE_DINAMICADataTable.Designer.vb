Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICADataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA"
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
        Public ReadOnly Property CODICE_PRODOTTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODICE_PRODOTTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DESCRIZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property U_M__VENDITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnU_M__VENDITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTAVENDUTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTAVENDUTA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PREZZO_IVATOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREZZO_IVATO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PREZZO_NETTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREZZO_NETTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PREZZO_QUANTITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREZZO_QUANTITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SUDDIVISOREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSUDDIVISORE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PESOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPESO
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow
            Get
                Return CType(Me.Rows(index),SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Overloads Public Sub AddSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow(ByVal row As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Overloads Public Function AddSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow(ByVal CODICE_PRODOTTO As String, ByVal DESCRIZIONE As String, ByVal U_M__VENDITA As String, ByVal QTAVENDUTA As Double, ByVal PREZZO_IVATO As Double, ByVal PREZZO_NETTO As Double, ByVal PREZZO_QUANTITA As Double, ByVal SUDDIVISORE As String, ByVal PESO As Double) As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow
            Dim rowSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow = CType(Me.NewRow,SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow)
            Dim columnValuesArray() As Object = New Object() {CODICE_PRODOTTO, DESCRIZIONE, U_M__VENDITA, QTAVENDUTA, PREZZO_IVATO, PREZZO_NETTO, PREZZO_QUANTITA, SUDDIVISORE, PESO}
            rowSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow)
            Return rowSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICADataTable = CType(MyBase.Clone,SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICADataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICADataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCODICE_PRODOTTO = MyBase.Columns("CODICE PRODOTTO")
            Me.columnDESCRIZIONE = MyBase.Columns("DESCRIZIONE")
            Me.columnU_M__VENDITA = MyBase.Columns("U_M_ VENDITA")
            Me.columnQTAVENDUTA = MyBase.Columns("QTAVENDUTA")
            Me.columnPREZZO_IVATO = MyBase.Columns("PREZZO IVATO")
            Me.columnPREZZO_NETTO = MyBase.Columns("PREZZO NETTO")
            Me.columnPREZZO_QUANTITA = MyBase.Columns("PREZZO QUANTITA")
            Me.columnSUDDIVISORE = MyBase.Columns("SUDDIVISORE")
            Me.columnPESO = MyBase.Columns("PESO")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCODICE_PRODOTTO = New Global.System.Data.DataColumn("CODICE PRODOTTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODICE_PRODOTTO)
            Me.columnDESCRIZIONE = New Global.System.Data.DataColumn("DESCRIZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIZIONE)
            Me.columnU_M__VENDITA = New Global.System.Data.DataColumn("U_M_ VENDITA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnU_M__VENDITA)
            Me.columnQTAVENDUTA = New Global.System.Data.DataColumn("QTAVENDUTA", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTAVENDUTA)
            Me.columnPREZZO_IVATO = New Global.System.Data.DataColumn("PREZZO IVATO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREZZO_IVATO)
            Me.columnPREZZO_NETTO = New Global.System.Data.DataColumn("PREZZO NETTO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREZZO_NETTO)
            Me.columnPREZZO_QUANTITA = New Global.System.Data.DataColumn("PREZZO QUANTITA", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREZZO_QUANTITA)
            Me.columnSUDDIVISORE = New Global.System.Data.DataColumn("SUDDIVISORE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUDDIVISORE)
            Me.columnPESO = New Global.System.Data.DataColumn("PESO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPESO)
            Me.columnCODICE_PRODOTTO.AllowDBNull = false
            Me.columnCODICE_PRODOTTO.MaxLength = 16
            Me.columnDESCRIZIONE.AllowDBNull = false
            Me.columnDESCRIZIONE.MaxLength = 100
            Me.columnU_M__VENDITA.Caption = "U.M. VENDITA"
            Me.columnU_M__VENDITA.MaxLength = 5
            Me.columnQTAVENDUTA.ReadOnly = true
            Me.columnPREZZO_IVATO.AllowDBNull = false
            Me.columnPREZZO_QUANTITA.ReadOnly = true
            Me.columnSUDDIVISORE.AllowDBNull = false
            Me.columnSUDDIVISORE.MaxLength = 16
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow() As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow
            Return CType(Me.NewRow,SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARowChanged(Me, New SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARowChangeEvent(CType(e.Row,SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARowChanging(Me, New SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARowChangeEvent(CType(e.Row,SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARowDeleted(Me, New SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARowChangeEvent(CType(e.Row,SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARowDeleting(Me, New SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARowChangeEvent(CType(e.Row,SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow(ByVal row As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARow)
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
            attribute2.FixedValue = "SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICADataTable"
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
    
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SP_READ_ATTESTATO_VENDITA_DETTAGLIATODataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnCODICE As Global.System.Data.DataColumn
        
        Private columnDATA As Global.System.Data.DataColumn
        
        Private columnTOTRIGO As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_READ_ATTESTATO_VENDITA_DETTAGLIATO"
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_READ_ATTESTATO_VENDITA_DETTAGLIATORow
            Get
                Return CType(Me.Rows(index),SP_READ_ATTESTATO_VENDITA_DETTAGLIATORow)
            End Get
        End Property
        
        Public Event SP_READ_ATTESTATO_VENDITA_DETTAGLIATORowChanging As SP_READ_ATTESTATO_VENDITA_DETTAGLIATORowChangeEventHandler
        
        Public Event SP_READ_ATTESTATO_VENDITA_DETTAGLIATORowChanged As SP_READ_ATTESTATO_VENDITA_DETTAGLIATORowChangeEventHandler
        
        Public Event SP_READ_ATTESTATO_VENDITA_DETTAGLIATORowDeleting As SP_READ_ATTESTATO_VENDITA_DETTAGLIATORowChangeEventHandler
        
        Public Event SP_READ_ATTESTATO_VENDITA_DETTAGLIATORowDeleted As SP_READ_ATTESTATO_VENDITA_DETTAGLIATORowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Overloads Public Sub AddSP_READ_ATTESTATO_VENDITA_DETTAGLIATORow(ByVal row As SP_READ_ATTESTATO_VENDITA_DETTAGLIATORow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Overloads Public Function AddSP_READ_ATTESTATO_VENDITA_DETTAGLIATORow(ByVal CODICE As String, ByVal DATA As Date, ByVal TOTRIGO As Double) As SP_READ_ATTESTATO_VENDITA_DETTAGLIATORow
            Dim rowSP_READ_ATTESTATO_VENDITA_DETTAGLIATORow As SP_READ_ATTESTATO_VENDITA_DETTAGLIATORow = CType(Me.NewRow,SP_READ_ATTESTATO_VENDITA_DETTAGLIATORow)
            Dim columnValuesArray() As Object = New Object() {CODICE, DATA, TOTRIGO}
            rowSP_READ_ATTESTATO_VENDITA_DETTAGLIATORow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_READ_ATTESTATO_VENDITA_DETTAGLIATORow)
            Return rowSP_READ_ATTESTATO_VENDITA_DETTAGLIATORow
        End Function
        
    End Class
    
End Class
