Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_REPORT_ANAGRAFICA_CLIENTIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCODICE = New Global.System.Data.DataColumn("CODICE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODICE)
            Me.columnDENOMINAZIONE = New Global.System.Data.DataColumn("DENOMINAZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDENOMINAZIONE)
            Me.columnCOGNOME = New Global.System.Data.DataColumn("COGNOME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOGNOME)
            Me.columnNOME = New Global.System.Data.DataColumn("NOME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOME)
            Me.columnINDIRIZZO = New Global.System.Data.DataColumn("INDIRIZZO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnINDIRIZZO)
            Me.columnCITTA = New Global.System.Data.DataColumn("CITTA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCITTA)
            Me.columnCODFISC = New Global.System.Data.DataColumn("CODFISC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODFISC)
            Me.columnPIVA = New Global.System.Data.DataColumn("PIVA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPIVA)
            Me.columnTELEFONO = New Global.System.Data.DataColumn("TELEFONO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTELEFONO)
            Me.columnFAX = New Global.System.Data.DataColumn("FAX", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFAX)
            Me.columnCELLULARE = New Global.System.Data.DataColumn("CELLULARE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCELLULARE)
            Me.columnMAIL = New Global.System.Data.DataColumn("MAIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMAIL)
            Me.columnWEB = New Global.System.Data.DataColumn("WEB", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWEB)
            Me.columnSCOMAG = New Global.System.Data.DataColumn("SCOMAG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSCOMAG)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnCODICE}, true))
            Me.columnCODICE.AllowDBNull = false
            Me.columnCODICE.Unique = true
            Me.columnCODICE.MaxLength = 16
            Me.columnDENOMINAZIONE.MaxLength = 100
            Me.columnCOGNOME.AllowDBNull = false
            Me.columnCOGNOME.MaxLength = 100
            Me.columnNOME.AllowDBNull = false
            Me.columnNOME.MaxLength = 100
            Me.columnINDIRIZZO.MaxLength = 50
            Me.columnCITTA.MaxLength = 50
            Me.columnCODFISC.MaxLength = 16
            Me.columnPIVA.MaxLength = 11
            Me.columnTELEFONO.MaxLength = 15
            Me.columnFAX.MaxLength = 15
            Me.columnCELLULARE.MaxLength = 50
            Me.columnMAIL.MaxLength = 100
            Me.columnWEB.MaxLength = 100
            Me.columnSCOMAG.ReadOnly = true
            Me.columnSCOMAG.MaxLength = 100
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_REPORT_ANAGRAFICA_CLIENTIRow() As SP_REPORT_ANAGRAFICA_CLIENTIRow
            Return CType(Me.NewRow,SP_REPORT_ANAGRAFICA_CLIENTIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_REPORT_ANAGRAFICA_CLIENTIRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_REPORT_ANAGRAFICA_CLIENTIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent SP_REPORT_ANAGRAFICA_CLIENTIRowChanged(Me, New SP_REPORT_ANAGRAFICA_CLIENTIRowChangeEvent(CType(e.Row,SP_REPORT_ANAGRAFICA_CLIENTIRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent SP_REPORT_ANAGRAFICA_CLIENTIRowChanging(Me, New SP_REPORT_ANAGRAFICA_CLIENTIRowChangeEvent(CType(e.Row,SP_REPORT_ANAGRAFICA_CLIENTIRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent SP_REPORT_ANAGRAFICA_CLIENTIRowDeleted(Me, New SP_REPORT_ANAGRAFICA_CLIENTIRowChangeEvent(CType(e.Row,SP_REPORT_ANAGRAFICA_CLIENTIRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent SP_REPORT_ANAGRAFICA_CLIENTIRowDeleting(Me, New SP_REPORT_ANAGRAFICA_CLIENTIRowChangeEvent(CType(e.Row,SP_REPORT_ANAGRAFICA_CLIENTIRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_REPORT_ANAGRAFICA_CLIENTIRow(ByVal row As SP_REPORT_ANAGRAFICA_CLIENTIRow)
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
            attribute2.FixedValue = "SP_REPORT_ANAGRAFICA_CLIENTIDataTable"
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
    Partial Public Class SP_REPORT_ANAGRAFICA_ARTICOLIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnCODARTFOR As Global.System.Data.DataColumn
        
        Private columnDENOMINAZIONE As Global.System.Data.DataColumn
        
        Private columnMARCA As Global.System.Data.DataColumn
        
        Private columnUDMACQUISTO As Global.System.Data.DataColumn
        
        Private columnPESO As Global.System.Data.DataColumn
        
        Private columnPRZACQ As Global.System.Data.DataColumn
        
        Private columnPRZVEN As Global.System.Data.DataColumn
        
        Private columnBARCODE As Global.System.Data.DataColumn
        
        Private columnIVA As Global.System.Data.DataColumn
        
        Private columnCATEGORIA As Global.System.Data.DataColumn
        
        Private columnGRUPPO As Global.System.Data.DataColumn
        
        Private columnSETTORE As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_REPORT_ANAGRAFICA_ARTICOLI"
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
        Public ReadOnly Property CODARTFORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODARTFOR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DENOMINAZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDENOMINAZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MARCAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMARCA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UDMACQUISTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUDMACQUISTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PESOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPESO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRZACQColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRZACQ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRZVENColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRZVEN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BARCODEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBARCODE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIVA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CATEGORIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCATEGORIA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GRUPPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGRUPPO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SETTOREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSETTORE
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_REPORT_ANAGRAFICA_ARTICOLIRow
            Get
                Return CType(Me.Rows(index),SP_REPORT_ANAGRAFICA_ARTICOLIRow)
            End Get
        End Property
        
        Public Event SP_REPORT_ANAGRAFICA_ARTICOLIRowChanging As SP_REPORT_ANAGRAFICA_ARTICOLIRowChangeEventHandler
        
        Public Event SP_REPORT_ANAGRAFICA_ARTICOLIRowChanged As SP_REPORT_ANAGRAFICA_ARTICOLIRowChangeEventHandler
        
        Public Event SP_REPORT_ANAGRAFICA_ARTICOLIRowDeleting As SP_REPORT_ANAGRAFICA_ARTICOLIRowChangeEventHandler
        
        Public Event SP_REPORT_ANAGRAFICA_ARTICOLIRowDeleted As SP_REPORT_ANAGRAFICA_ARTICOLIRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_REPORT_ANAGRAFICA_ARTICOLIRow(ByVal row As SP_REPORT_ANAGRAFICA_ARTICOLIRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_REPORT_ANAGRAFICA_ARTICOLIRow(ByVal CODARTFOR As String, ByVal DENOMINAZIONE As String, ByVal MARCA As String, ByVal UDMACQUISTO As String, ByVal PESO As Double, ByVal PRZACQ As Double, ByVal PRZVEN As Double, ByVal BARCODE As String, ByVal IVA As Byte, ByVal CATEGORIA As String, ByVal GRUPPO As String, ByVal SETTORE As String) As SP_REPORT_ANAGRAFICA_ARTICOLIRow
            Dim rowSP_REPORT_ANAGRAFICA_ARTICOLIRow As SP_REPORT_ANAGRAFICA_ARTICOLIRow = CType(Me.NewRow,SP_REPORT_ANAGRAFICA_ARTICOLIRow)
            Dim columnValuesArray() As Object = New Object() {CODARTFOR, DENOMINAZIONE, MARCA, UDMACQUISTO, PESO, PRZACQ, PRZVEN, BARCODE, IVA, CATEGORIA, GRUPPO, SETTORE}
            rowSP_REPORT_ANAGRAFICA_ARTICOLIRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_REPORT_ANAGRAFICA_ARTICOLIRow)
            Return rowSP_REPORT_ANAGRAFICA_ARTICOLIRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_REPORT_ANAGRAFICA_ARTICOLIDataTable = CType(MyBase.Clone,SP_REPORT_ANAGRAFICA_ARTICOLIDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_REPORT_ANAGRAFICA_ARTICOLIDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCODARTFOR = MyBase.Columns("CODARTFOR")
            Me.columnDENOMINAZIONE = MyBase.Columns("DENOMINAZIONE")
            Me.columnMARCA = MyBase.Columns("MARCA")
            Me.columnUDMACQUISTO = MyBase.Columns("UDMACQUISTO")
            Me.columnPESO = MyBase.Columns("PESO")
            Me.columnPRZACQ = MyBase.Columns("PRZACQ")
            Me.columnPRZVEN = MyBase.Columns("PRZVEN")
            Me.columnBARCODE = MyBase.Columns("BARCODE")
            Me.columnIVA = MyBase.Columns("IVA")
            Me.columnCATEGORIA = MyBase.Columns("CATEGORIA")
            Me.columnGRUPPO = MyBase.Columns("GRUPPO")
            Me.columnSETTORE = MyBase.Columns("SETTORE")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCODARTFOR = New Global.System.Data.DataColumn("CODARTFOR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODARTFOR)
            Me.columnDENOMINAZIONE = New Global.System.Data.DataColumn("DENOMINAZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDENOMINAZIONE)
            Me.columnMARCA = New Global.System.Data.DataColumn("MARCA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMARCA)
            Me.columnUDMACQUISTO = New Global.System.Data.DataColumn("UDMACQUISTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUDMACQUISTO)
            Me.columnPESO = New Global.System.Data.DataColumn("PESO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPESO)
            Me.columnPRZACQ = New Global.System.Data.DataColumn("PRZACQ", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRZACQ)
            Me.columnPRZVEN = New Global.System.Data.DataColumn("PRZVEN", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRZVEN)
            Me.columnBARCODE = New Global.System.Data.DataColumn("BARCODE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBARCODE)
            Me.columnIVA = New Global.System.Data.DataColumn("IVA", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIVA)
            Me.columnCATEGORIA = New Global.System.Data.DataColumn("CATEGORIA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCATEGORIA)
            Me.columnGRUPPO = New Global.System.Data.DataColumn("GRUPPO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGRUPPO)
            Me.columnSETTORE = New Global.System.Data.DataColumn("SETTORE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSETTORE)
            Me.columnCODARTFOR.MaxLength = 16
            Me.columnDENOMINAZIONE.AllowDBNull = false
            Me.columnDENOMINAZIONE.MaxLength = 100
            Me.columnMARCA.AllowDBNull = false
            Me.columnMARCA.MaxLength = 50
            Me.columnUDMACQUISTO.MaxLength = 5
            Me.columnPRZACQ.AllowDBNull = false
            Me.columnPRZVEN.AllowDBNull = false
            Me.columnBARCODE.ReadOnly = true
            Me.columnBARCODE.MaxLength = 20
            Me.columnIVA.AllowDBNull = false
            Me.columnCATEGORIA.AllowDBNull = false
            Me.columnCATEGORIA.MaxLength = 50
            Me.columnGRUPPO.MaxLength = 200
            Me.columnSETTORE.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_REPORT_ANAGRAFICA_ARTICOLIRow() As SP_REPORT_ANAGRAFICA_ARTICOLIRow
            Return CType(Me.NewRow,SP_REPORT_ANAGRAFICA_ARTICOLIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_REPORT_ANAGRAFICA_ARTICOLIRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_REPORT_ANAGRAFICA_ARTICOLIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent SP_REPORT_ANAGRAFICA_ARTICOLIRowChanged(Me, New SP_REPORT_ANAGRAFICA_ARTICOLIRowChangeEvent(CType(e.Row,SP_REPORT_ANAGRAFICA_ARTICOLIRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent SP_REPORT_ANAGRAFICA_ARTICOLIRowChanging(Me, New SP_REPORT_ANAGRAFICA_ARTICOLIRowChangeEvent(CType(e.Row,SP_REPORT_ANAGRAFICA_ARTICOLIRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent SP_REPORT_ANAGRAFICA_ARTICOLIRowDeleted(Me, New SP_REPORT_ANAGRAFICA_ARTICOLIRowChangeEvent(CType(e.Row,SP_REPORT_ANAGRAFICA_ARTICOLIRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent SP_REPORT_ANAGRAFICA_ARTICOLIRowDeleting(Me, New SP_REPORT_ANAGRAFICA_ARTICOLIRowChangeEvent(CType(e.Row,SP_REPORT_ANAGRAFICA_ARTICOLIRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_REPORT_ANAGRAFICA_ARTICOLIRow(ByVal row As SP_REPORT_ANAGRAFICA_ARTICOLIRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
