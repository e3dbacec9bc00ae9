Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_REPORT_ANAGRAFICA_SETTORIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Public Event SP_REPORT_ANAGRAFICA_SETTORIRowChanged As SP_REPORT_ANAGRAFICA_SETTORIRowChangeEventHandler
        
        Public Event SP_REPORT_ANAGRAFICA_SETTORIRowDeleting As SP_REPORT_ANAGRAFICA_SETTORIRowChangeEventHandler
        
        Public Event SP_REPORT_ANAGRAFICA_SETTORIRowDeleted As SP_REPORT_ANAGRAFICA_SETTORIRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddSP_REPORT_ANAGRAFICA_SETTORIRow(ByVal row As SP_REPORT_ANAGRAFICA_SETTORIRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddSP_REPORT_ANAGRAFICA_SETTORIRow(ByVal CODICE As String, ByVal DENOMINAZIONE As String) As SP_REPORT_ANAGRAFICA_SETTORIRow
            Dim rowSP_REPORT_ANAGRAFICA_SETTORIRow As SP_REPORT_ANAGRAFICA_SETTORIRow = CType(Me.NewRow, SP_REPORT_ANAGRAFICA_SETTORIRow)
            Dim columnValuesArray() As Object = New Object() {CODICE, DENOMINAZIONE}
            rowSP_REPORT_ANAGRAFICA_SETTORIRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_REPORT_ANAGRAFICA_SETTORIRow)
            Return rowSP_REPORT_ANAGRAFICA_SETTORIRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_REPORT_ANAGRAFICA_SETTORIDataTable = CType(MyBase.Clone, SP_REPORT_ANAGRAFICA_SETTORIDataTable)
            cln.InitVars()
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_REPORT_ANAGRAFICA_SETTORIDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnCODICE = MyBase.Columns("CODICE")
            Me.columnDENOMINAZIONE = MyBase.Columns("DENOMINAZIONE")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnCODICE = New Global.System.Data.DataColumn("CODICE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODICE)
            Me.columnDENOMINAZIONE = New Global.System.Data.DataColumn("DENOMINAZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDENOMINAZIONE)
            Me.columnCODICE.AllowDBNull = false
            Me.columnCODICE.MaxLength = 16
            Me.columnDENOMINAZIONE.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewSP_REPORT_ANAGRAFICA_SETTORIRow() As SP_REPORT_ANAGRAFICA_SETTORIRow
            Return CType(Me.NewRow, SP_REPORT_ANAGRAFICA_SETTORIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_REPORT_ANAGRAFICA_SETTORIRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_REPORT_ANAGRAFICA_SETTORIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_REPORT_ANAGRAFICA_SETTORIRowChangedEvent) Is Nothing) Then
                RaiseEvent SP_REPORT_ANAGRAFICA_SETTORIRowChanged(Me, New SP_REPORT_ANAGRAFICA_SETTORIRowChangeEvent(CType(e.Row, SP_REPORT_ANAGRAFICA_SETTORIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_REPORT_ANAGRAFICA_SETTORIRowChangingEvent) Is Nothing) Then
                RaiseEvent SP_REPORT_ANAGRAFICA_SETTORIRowChanging(Me, New SP_REPORT_ANAGRAFICA_SETTORIRowChangeEvent(CType(e.Row, SP_REPORT_ANAGRAFICA_SETTORIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_REPORT_ANAGRAFICA_SETTORIRowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_REPORT_ANAGRAFICA_SETTORIRowDeleted(Me, New SP_REPORT_ANAGRAFICA_SETTORIRowChangeEvent(CType(e.Row, SP_REPORT_ANAGRAFICA_SETTORIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_REPORT_ANAGRAFICA_SETTORIRowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_REPORT_ANAGRAFICA_SETTORIRowDeleting(Me, New SP_REPORT_ANAGRAFICA_SETTORIRowChangeEvent(CType(e.Row, SP_REPORT_ANAGRAFICA_SETTORIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveSP_REPORT_ANAGRAFICA_SETTORIRow(ByVal row As SP_REPORT_ANAGRAFICA_SETTORIRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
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
            attribute2.FixedValue = "SP_REPORT_ANAGRAFICA_SETTORIDataTable"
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
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class SP_REPORT_ANAGRAFICA_VETTORIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnCODICE As Global.System.Data.DataColumn
        
        Private columnDENOMINAZIONE As Global.System.Data.DataColumn
        
        Private columnCOGNOME As Global.System.Data.DataColumn
        
        Private columnNOME As Global.System.Data.DataColumn
        
        Private columnINDIRIZZO As Global.System.Data.DataColumn
        
        Private columnCITTA As Global.System.Data.DataColumn
        
        Private columnCODFISC As Global.System.Data.DataColumn
        
        Private columnPIVA As Global.System.Data.DataColumn
        
        Private columnTELEFONO As Global.System.Data.DataColumn
        
        Private columnFAX As Global.System.Data.DataColumn
        
        Private columnCELLULARE As Global.System.Data.DataColumn
        
        Private columnMAIL As Global.System.Data.DataColumn
        
        Private columnTARIFFAVETTORE As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_REPORT_ANAGRAFICA_VETTORI"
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
        Public ReadOnly Property DENOMINAZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDENOMINAZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COGNOMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOGNOME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NOMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property INDIRIZZOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnINDIRIZZO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CITTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCITTA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CODFISCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODFISC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PIVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPIVA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TELEFONOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTELEFONO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAXColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAX
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CELLULAREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCELLULARE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MAILColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMAIL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TARIFFAVETTOREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTARIFFAVETTORE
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_REPORT_ANAGRAFICA_VETTORIRow
            Get
                Return CType(Me.Rows(index),SP_REPORT_ANAGRAFICA_VETTORIRow)
            End Get
        End Property
        
        Public Event SP_REPORT_ANAGRAFICA_VETTORIRowChanging As SP_REPORT_ANAGRAFICA_VETTORIRowChangeEventHandler
        
        Public Event SP_REPORT_ANAGRAFICA_VETTORIRowChanged As SP_REPORT_ANAGRAFICA_VETTORIRowChangeEventHandler
        
        Public Event SP_REPORT_ANAGRAFICA_VETTORIRowDeleting As SP_REPORT_ANAGRAFICA_VETTORIRowChangeEventHandler
        
        Public Event SP_REPORT_ANAGRAFICA_VETTORIRowDeleted As SP_REPORT_ANAGRAFICA_VETTORIRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_REPORT_ANAGRAFICA_VETTORIRow(ByVal row As SP_REPORT_ANAGRAFICA_VETTORIRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_REPORT_ANAGRAFICA_VETTORIRow(ByVal CODICE As String, ByVal DENOMINAZIONE As String, ByVal COGNOME As String, ByVal NOME As String, ByVal INDIRIZZO As String, ByVal CITTA As String, ByVal CODFISC As String, ByVal PIVA As String, ByVal TELEFONO As String, ByVal FAX As String, ByVal CELLULARE As String, ByVal MAIL As String, ByVal TARIFFAVETTORE As Double) As SP_REPORT_ANAGRAFICA_VETTORIRow
            Dim rowSP_REPORT_ANAGRAFICA_VETTORIRow As SP_REPORT_ANAGRAFICA_VETTORIRow = CType(Me.NewRow,SP_REPORT_ANAGRAFICA_VETTORIRow)
            Dim columnValuesArray() As Object = New Object() {CODICE, DENOMINAZIONE, COGNOME, NOME, INDIRIZZO, CITTA, CODFISC, PIVA, TELEFONO, FAX, CELLULARE, MAIL, TARIFFAVETTORE}
            rowSP_REPORT_ANAGRAFICA_VETTORIRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_REPORT_ANAGRAFICA_VETTORIRow)
            Return rowSP_REPORT_ANAGRAFICA_VETTORIRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_REPORT_ANAGRAFICA_VETTORIDataTable = CType(MyBase.Clone,SP_REPORT_ANAGRAFICA_VETTORIDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_REPORT_ANAGRAFICA_VETTORIDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCODICE = MyBase.Columns("CODICE")
            Me.columnDENOMINAZIONE = MyBase.Columns("DENOMINAZIONE")
            Me.columnCOGNOME = MyBase.Columns("COGNOME")
            Me.columnNOME = MyBase.Columns("NOME")
            Me.columnINDIRIZZO = MyBase.Columns("INDIRIZZO")
            Me.columnCITTA = MyBase.Columns("CITTA")
            Me.columnCODFISC = MyBase.Columns("CODFISC")
            Me.columnPIVA = MyBase.Columns("PIVA")
            Me.columnTELEFONO = MyBase.Columns("TELEFONO")
            Me.columnFAX = MyBase.Columns("FAX")
            Me.columnCELLULARE = MyBase.Columns("CELLULARE")
            Me.columnMAIL = MyBase.Columns("MAIL")
            Me.columnTARIFFAVETTORE = MyBase.Columns("TARIFFAVETTORE")
        End Sub
        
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
            Me.columnTARIFFAVETTORE = New Global.System.Data.DataColumn("TARIFFAVETTORE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTARIFFAVETTORE)
            Me.columnCODICE.MaxLength = 16
            Me.columnDENOMINAZIONE.AllowDBNull = false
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
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_REPORT_ANAGRAFICA_VETTORIRow() As SP_REPORT_ANAGRAFICA_VETTORIRow
            Return CType(Me.NewRow,SP_REPORT_ANAGRAFICA_VETTORIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_REPORT_ANAGRAFICA_VETTORIRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_REPORT_ANAGRAFICA_VETTORIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_REPORT_ANAGRAFICA_VETTORIRowChangedEvent) Is Nothing) Then
                RaiseEvent SP_REPORT_ANAGRAFICA_VETTORIRowChanged(Me, New SP_REPORT_ANAGRAFICA_VETTORIRowChangeEvent(CType(e.Row,SP_REPORT_ANAGRAFICA_VETTORIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_REPORT_ANAGRAFICA_VETTORIRowChangingEvent) Is Nothing) Then
                RaiseEvent SP_REPORT_ANAGRAFICA_VETTORIRowChanging(Me, New SP_REPORT_ANAGRAFICA_VETTORIRowChangeEvent(CType(e.Row,SP_REPORT_ANAGRAFICA_VETTORIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_REPORT_ANAGRAFICA_VETTORIRowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_REPORT_ANAGRAFICA_VETTORIRowDeleted(Me, New SP_REPORT_ANAGRAFICA_VETTORIRowChangeEvent(CType(e.Row,SP_REPORT_ANAGRAFICA_VETTORIRow), e.Action))
            End If
        End Sub
        
    End Class
    
End Class
