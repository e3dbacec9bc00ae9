Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_READ_U88_DATAFAXDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R02Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnR02
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R03Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnR03
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R04Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnR04
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R05Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnR05
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R06Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnR06
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R07Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnR07
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R08Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnR08
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R09Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnR09
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnR10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnR11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnR12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnR23
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnR13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnR14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnR15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnR16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnR17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnR18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnR19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnR20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnR21
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnR22
            End Get
        End Property
        
        <Global.System.ComponentModel.Browsable(false),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_READ_U88_DATAFAXRow
            Get
                Return CType(Me.Rows(index),SP_READ_U88_DATAFAXRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_READ_U88_DATAFAXRow(ByVal row As SP_READ_U88_DATAFAXRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_READ_U88_DATAFAXRow( _
                    ByVal R01 As Integer,  _
                    ByVal R24 As String,  _
                    ByVal R02 As String,  _
                    ByVal R03 As String,  _
                    ByVal R04 As String,  _
                    ByVal R05 As String,  _
                    ByVal R06 As String,  _
                    ByVal R07 As String,  _
                    ByVal R08 As String,  _
                    ByVal R09 As String,  _
                    ByVal R10 As String,  _
                    ByVal R11 As String,  _
                    ByVal R12 As Integer,  _
                    ByVal R23 As String,  _
                    ByVal R13 As String,  _
                    ByVal R14 As String,  _
                    ByVal R15 As String,  _
                    ByVal R16 As String,  _
                    ByVal R17 As String,  _
                    ByVal R18 As String,  _
                    ByVal R19 As String,  _
                    ByVal R20 As String,  _
                    ByVal R21 As String,  _
                    ByVal R22 As String) As SP_READ_U88_DATAFAXRow
            Dim rowSP_READ_U88_DATAFAXRow As SP_READ_U88_DATAFAXRow = CType(Me.NewRow,SP_READ_U88_DATAFAXRow)
            Dim columnValuesArray() As Object = New Object() {R01, R24, R02, R03, R04, R05, R06, R07, R08, R09, R10, R11, R12, R23, R13, R14, R15, R16, R17, R18, R19, R20, R21, R22}
            rowSP_READ_U88_DATAFAXRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_READ_U88_DATAFAXRow)
            Return rowSP_READ_U88_DATAFAXRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_READ_U88_DATAFAXDataTable = CType(MyBase.Clone,SP_READ_U88_DATAFAXDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_READ_U88_DATAFAXDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnR01 = MyBase.Columns("R01")
            Me.columnR24 = MyBase.Columns("R24")
            Me.columnR02 = MyBase.Columns("R02")
            Me.columnR03 = MyBase.Columns("R03")
            Me.columnR04 = MyBase.Columns("R04")
            Me.columnR05 = MyBase.Columns("R05")
            Me.columnR06 = MyBase.Columns("R06")
            Me.columnR07 = MyBase.Columns("R07")
            Me.columnR08 = MyBase.Columns("R08")
            Me.columnR09 = MyBase.Columns("R09")
            Me.columnR10 = MyBase.Columns("R10")
            Me.columnR11 = MyBase.Columns("R11")
            Me.columnR12 = MyBase.Columns("R12")
            Me.columnR23 = MyBase.Columns("R23")
            Me.columnR13 = MyBase.Columns("R13")
            Me.columnR14 = MyBase.Columns("R14")
            Me.columnR15 = MyBase.Columns("R15")
            Me.columnR16 = MyBase.Columns("R16")
            Me.columnR17 = MyBase.Columns("R17")
            Me.columnR18 = MyBase.Columns("R18")
            Me.columnR19 = MyBase.Columns("R19")
            Me.columnR20 = MyBase.Columns("R20")
            Me.columnR21 = MyBase.Columns("R21")
            Me.columnR22 = MyBase.Columns("R22")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnR01 = New Global.System.Data.DataColumn("R01", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR01)
            Me.columnR24 = New Global.System.Data.DataColumn("R24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR24)
            Me.columnR02 = New Global.System.Data.DataColumn("R02", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR02)
            Me.columnR03 = New Global.System.Data.DataColumn("R03", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR03)
            Me.columnR04 = New Global.System.Data.DataColumn("R04", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR04)
            Me.columnR05 = New Global.System.Data.DataColumn("R05", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR05)
            Me.columnR06 = New Global.System.Data.DataColumn("R06", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR06)
            Me.columnR07 = New Global.System.Data.DataColumn("R07", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR07)
            Me.columnR08 = New Global.System.Data.DataColumn("R08", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR08)
            Me.columnR09 = New Global.System.Data.DataColumn("R09", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR09)
            Me.columnR10 = New Global.System.Data.DataColumn("R10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR10)
            Me.columnR11 = New Global.System.Data.DataColumn("R11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR11)
            Me.columnR12 = New Global.System.Data.DataColumn("R12", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR12)
            Me.columnR23 = New Global.System.Data.DataColumn("R23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR23)
            Me.columnR13 = New Global.System.Data.DataColumn("R13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR13)
            Me.columnR14 = New Global.System.Data.DataColumn("R14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR14)
            Me.columnR15 = New Global.System.Data.DataColumn("R15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR15)
            Me.columnR16 = New Global.System.Data.DataColumn("R16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR16)
            Me.columnR17 = New Global.System.Data.DataColumn("R17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR17)
            Me.columnR18 = New Global.System.Data.DataColumn("R18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR18)
            Me.columnR19 = New Global.System.Data.DataColumn("R19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR19)
            Me.columnR20 = New Global.System.Data.DataColumn("R20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR20)
            Me.columnR21 = New Global.System.Data.DataColumn("R21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR21)
            Me.columnR22 = New Global.System.Data.DataColumn("R22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR22)
            Me.columnR24.MaxLength = 1
            Me.columnR02.MaxLength = 1
            Me.columnR03.MaxLength = 1
            Me.columnR04.MaxLength = 1
            Me.columnR05.MaxLength = 1
            Me.columnR06.MaxLength = 1
            Me.columnR07.MaxLength = 1
            Me.columnR08.MaxLength = 1
            Me.columnR09.MaxLength = 1
            Me.columnR10.MaxLength = 1
            Me.columnR11.MaxLength = 1
            Me.columnR23.MaxLength = 1
            Me.columnR13.MaxLength = 1
            Me.columnR14.MaxLength = 1
            Me.columnR15.MaxLength = 1
            Me.columnR16.MaxLength = 1
            Me.columnR17.MaxLength = 1
            Me.columnR18.MaxLength = 1
            Me.columnR19.MaxLength = 1
            Me.columnR20.MaxLength = 1
            Me.columnR21.MaxLength = 1
            Me.columnR22.MaxLength = 1
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_READ_U88_DATAFAXRow() As SP_READ_U88_DATAFAXRow
            Return CType(Me.NewRow,SP_READ_U88_DATAFAXRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_READ_U88_DATAFAXRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_READ_U88_DATAFAXRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_READ_U88_DATAFAXRowChangedEvent) Is Nothing) Then
                RaiseEvent SP_READ_U88_DATAFAXRowChanged(Me, New SP_READ_U88_DATAFAXRowChangeEvent(CType(e.Row,SP_READ_U88_DATAFAXRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_READ_U88_DATAFAXRowChangingEvent) Is Nothing) Then
                RaiseEvent SP_READ_U88_DATAFAXRowChanging(Me, New SP_READ_U88_DATAFAXRowChangeEvent(CType(e.Row,SP_READ_U88_DATAFAXRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_READ_U88_DATAFAXRowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_READ_U88_DATAFAXRowDeleted(Me, New SP_READ_U88_DATAFAXRowChangeEvent(CType(e.Row,SP_READ_U88_DATAFAXRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_READ_U88_DATAFAXRowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_READ_U88_DATAFAXRowDeleting(Me, New SP_READ_U88_DATAFAXRowChangeEvent(CType(e.Row,SP_READ_U88_DATAFAXRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_READ_U88_DATAFAXRow(ByVal row As SP_READ_U88_DATAFAXRow)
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
            attribute2.FixedValue = "SP_READ_U88_DATAFAXDataTable"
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
    Partial Public Class SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columndenominazione As Global.System.Data.DataColumn
        
        Private columnvalore As Global.System.Data.DataColumn
        
        Private columnunita As Global.System.Data.DataColumn
        
        Private columntipo As Global.System.Data.DataColumn
        
        Private columnbarcode As Global.System.Data.DataColumn
        
        Private columnsommaBonusAutomatica As Global.System.Data.DataColumn
        
        Private columnCODOPERATORE As Global.System.Data.DataColumn
        
        Private columnCODPOSTAZIONE As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE"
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
        Public ReadOnly Property denominazioneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndenominazione
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property valoreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalore
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property unitaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnunita
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tipoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntipo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property barcodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbarcode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property sommaBonusAutomaticaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsommaBonusAutomatica
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CODOPERATOREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODOPERATORE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CODPOSTAZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODPOSTAZIONE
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow
            Get
                Return CType(Me.Rows(index),SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow)
            End Get
        End Property
        
        Public Event SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERowChanging As SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERowChangeEventHandler
        
        Public Event SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERowChanged As SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERowChangeEventHandler
        
        Public Event SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERowDeleting As SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERowChangeEventHandler
        
        Public Event SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERowDeleted As SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow(ByVal row As SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow)
            Me.Rows.Add(row)
        End Sub
        
    End Class
    
End Class
