Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERowDeleting(Me, New SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERowChangeEvent(CType(e.Row,SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow(ByVal row As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow)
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
            attribute2.FixedValue = "SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATEDataTable"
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
        
        Private Sub SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATEDataTable_SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERowChanging(ByVal sender As Object, ByVal e As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERowChangeEvent) Handles Me.SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERowChanging
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columndenominazione As Global.System.Data.DataColumn
        
        Private columnvalore As Global.System.Data.DataColumn
        
        Private columnunita As Global.System.Data.DataColumn
        
        Private columntipo As Global.System.Data.DataColumn
        
        Private columnbarcode As Global.System.Data.DataColumn
        
        Private columnsommaBonusAutomatica As Global.System.Data.DataColumn
        
        Private columntipologia_cliente As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE"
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
        Public ReadOnly Property tipologia_clienteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntipologia_cliente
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
        Default Public ReadOnly Property Item(ByVal index As Integer) As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow
            Get
                Return CType(Me.Rows(index),SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow)
            End Get
        End Property
        
        Public Event SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERowChanging As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERowChangeEventHandler
        
        Public Event SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERowChanged As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERowChangeEventHandler
        
        Public Event SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERowDeleting As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERowChangeEventHandler
        
        Public Event SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERowDeleted As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow(ByVal row As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow(ByVal denominazione As String, ByVal valore As Decimal, ByVal unita As String, ByVal tipo As String, ByVal barcode As String, ByVal sommaBonusAutomatica As Double, ByVal tipologia_cliente As String) As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow
            Dim rowSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow = CType(Me.NewRow,SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow)
            Dim columnValuesArray() As Object = New Object() {denominazione, valore, unita, tipo, barcode, sommaBonusAutomatica, tipologia_cliente}
            rowSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow)
            Return rowSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATEDataTable = CType(MyBase.Clone,SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATEDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATEDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columndenominazione = MyBase.Columns("denominazione")
            Me.columnvalore = MyBase.Columns("valore")
            Me.columnunita = MyBase.Columns("unita")
            Me.columntipo = MyBase.Columns("tipo")
            Me.columnbarcode = MyBase.Columns("barcode")
            Me.columnsommaBonusAutomatica = MyBase.Columns("sommaBonusAutomatica")
            Me.columntipologia_cliente = MyBase.Columns("tipologia_cliente")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columndenominazione = New Global.System.Data.DataColumn("denominazione", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndenominazione)
            Me.columnvalore = New Global.System.Data.DataColumn("valore", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalore)
            Me.columnunita = New Global.System.Data.DataColumn("unita", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnunita)
            Me.columntipo = New Global.System.Data.DataColumn("tipo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntipo)
            Me.columnbarcode = New Global.System.Data.DataColumn("barcode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbarcode)
            Me.columnsommaBonusAutomatica = New Global.System.Data.DataColumn("sommaBonusAutomatica", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsommaBonusAutomatica)
            Me.columntipologia_cliente = New Global.System.Data.DataColumn("tipologia_cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntipologia_cliente)
            Me.columndenominazione.MaxLength = 100
            Me.columnunita.MaxLength = 50
            Me.columntipo.MaxLength = 50
            Me.columnbarcode.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow() As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow
            Return CType(Me.NewRow,SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERowChangedEvent) Is Nothing) Then
                RaiseEvent SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERowChanged(Me, New SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERowChangeEvent(CType(e.Row,SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERowChangingEvent) Is Nothing) Then
                RaiseEvent SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERowChanging(Me, New SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERowChangeEvent(CType(e.Row,SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERowDeleted(Me, New SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERowChangeEvent(CType(e.Row,SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERowDeleting(Me, New SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERowChangeEvent(CType(e.Row,SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow(ByVal row As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATERow)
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
            attribute2.FixedValue = "SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATEDataTable"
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class SP_READ_U88_DATAFAXDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnR01 As Global.System.Data.DataColumn
        
        Private columnR24 As Global.System.Data.DataColumn
        
        Private columnR02 As Global.System.Data.DataColumn
        
        Private columnR03 As Global.System.Data.DataColumn
        
        Private columnR04 As Global.System.Data.DataColumn
        
        Private columnR05 As Global.System.Data.DataColumn
        
        Private columnR06 As Global.System.Data.DataColumn
        
        Private columnR07 As Global.System.Data.DataColumn
        
        Private columnR08 As Global.System.Data.DataColumn
        
        Private columnR09 As Global.System.Data.DataColumn
        
        Private columnR10 As Global.System.Data.DataColumn
        
        Private columnR11 As Global.System.Data.DataColumn
        
        Private columnR12 As Global.System.Data.DataColumn
        
        Private columnR23 As Global.System.Data.DataColumn
        
        Private columnR13 As Global.System.Data.DataColumn
        
        Private columnR14 As Global.System.Data.DataColumn
        
        Private columnR15 As Global.System.Data.DataColumn
        
        Private columnR16 As Global.System.Data.DataColumn
        
        Private columnR17 As Global.System.Data.DataColumn
        
        Private columnR18 As Global.System.Data.DataColumn
        
        Private columnR19 As Global.System.Data.DataColumn
        
        Private columnR20 As Global.System.Data.DataColumn
        
        Private columnR21 As Global.System.Data.DataColumn
        
        Private columnR22 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_READ_U88_DATAFAX"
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
        Public ReadOnly Property R01Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnR01
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnR24
            End Get
        End Property
        
        Public Event SP_READ_U88_DATAFAXRowChanging As SP_READ_U88_DATAFAXRowChangeEventHandler
        
        Public Event SP_READ_U88_DATAFAXRowChanged As SP_READ_U88_DATAFAXRowChangeEventHandler
        
        Public Event SP_READ_U88_DATAFAXRowDeleting As SP_READ_U88_DATAFAXRowChangeEventHandler
        
        Public Event SP_READ_U88_DATAFAXRowDeleted As SP_READ_U88_DATAFAXRowChangeEventHandler
        
    End Class
    
End Class
