Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICADataTable
        Inherits Global.System.Data.DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCODICE = New Global.System.Data.DataColumn("CODICE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODICE)
            Me.columnDENOMINAZIONE = New Global.System.Data.DataColumn("DENOMINAZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDENOMINAZIONE)
            Me.columnDATA = New Global.System.Data.DataColumn("DATA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATA)
            Me.columnCODICE.AllowDBNull = false
            Me.columnCODICE.MaxLength = 16
            Me.columnDENOMINAZIONE.MaxLength = 100
            Me.columnDATA.ReadOnly = true
            Me.columnDATA.MaxLength = 100
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARow() As SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARow
            Return CType(Me.NewRow,SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARowChangedEvent) Is Nothing) Then
                RaiseEvent SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARowChanged(Me, New SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARowChangeEvent(CType(e.Row,SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARowChangingEvent) Is Nothing) Then
                RaiseEvent SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARowChanging(Me, New SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARowChangeEvent(CType(e.Row,SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARowDeleted(Me, New SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARowChangeEvent(CType(e.Row,SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARowDeleting(Me, New SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARowChangeEvent(CType(e.Row,SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARow(ByVal row As SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICARow)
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
            attribute2.FixedValue = "SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICADataTable"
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
    Partial Public Class SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnDENOMINAZIONE As Global.System.Data.DataColumn
        
        Private columnCODFIDELITYCARDS As Global.System.Data.DataColumn
        
        Private columnBARCODE As Global.System.Data.DataColumn
        
        Private columnBARCODE2D As Global.System.Data.DataColumn
        
        Private columnIMPRONTABIOMETRICA As Global.System.Data.DataColumn
        
        Private columnVALORECORRENTE As Global.System.Data.DataColumn
        
        Private columnFIDOMASSIMO As Global.System.Data.DataColumn
        
        Private columnUNITA As Global.System.Data.DataColumn
        
        Private columnTIPO As Global.System.Data.DataColumn
        
        Private columnTOTALEACQUISTI As Global.System.Data.DataColumn
        
        Private columnCLIENTE As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE"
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
        Public ReadOnly Property DENOMINAZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDENOMINAZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CODFIDELITYCARDSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODFIDELITYCARDS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BARCODEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBARCODE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BARCODE2DColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBARCODE2D
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IMPRONTABIOMETRICAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMPRONTABIOMETRICA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VALORECORRENTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVALORECORRENTE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FIDOMASSIMOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFIDOMASSIMO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UNITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUNITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TIPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTALEACQUISTIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTALEACQUISTI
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow
            Get
                Return CType(Me.Rows(index),SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow)
            End Get
        End Property
        
        Public Event SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERowChanging As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERowChangeEventHandler
        
        Public Event SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERowChanged As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERowChangeEventHandler
        
        Public Event SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERowDeleting As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERowChangeEventHandler
        
        Public Event SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERowDeleted As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow(ByVal row As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow(ByVal DENOMINAZIONE As String, ByVal CODFIDELITYCARDS As String, ByVal BARCODE As String, ByVal BARCODE2D As String, ByVal IMPRONTABIOMETRICA As String, ByVal VALORECORRENTE As Decimal, ByVal FIDOMASSIMO As Double, ByVal UNITA As String, ByVal TIPO As String, ByVal TOTALEACQUISTI As Decimal, ByVal CLIENTE As String) As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow
            Dim rowSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow = CType(Me.NewRow,SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow)
            Dim columnValuesArray() As Object = New Object() {DENOMINAZIONE, CODFIDELITYCARDS, BARCODE, BARCODE2D, IMPRONTABIOMETRICA, VALORECORRENTE, FIDOMASSIMO, UNITA, TIPO, TOTALEACQUISTI, CLIENTE}
            rowSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow)
            Return rowSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATEDataTable = CType(MyBase.Clone,SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATEDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATEDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnDENOMINAZIONE = MyBase.Columns("DENOMINAZIONE")
            Me.columnCODFIDELITYCARDS = MyBase.Columns("CODFIDELITYCARDS")
            Me.columnBARCODE = MyBase.Columns("BARCODE")
            Me.columnBARCODE2D = MyBase.Columns("BARCODE2D")
            Me.columnIMPRONTABIOMETRICA = MyBase.Columns("IMPRONTABIOMETRICA")
            Me.columnVALORECORRENTE = MyBase.Columns("VALORECORRENTE")
            Me.columnFIDOMASSIMO = MyBase.Columns("FIDOMASSIMO")
            Me.columnUNITA = MyBase.Columns("UNITA")
            Me.columnTIPO = MyBase.Columns("TIPO")
            Me.columnTOTALEACQUISTI = MyBase.Columns("TOTALEACQUISTI")
            Me.columnCLIENTE = MyBase.Columns("CLIENTE")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnDENOMINAZIONE = New Global.System.Data.DataColumn("DENOMINAZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDENOMINAZIONE)
            Me.columnCODFIDELITYCARDS = New Global.System.Data.DataColumn("CODFIDELITYCARDS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODFIDELITYCARDS)
            Me.columnBARCODE = New Global.System.Data.DataColumn("BARCODE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBARCODE)
            Me.columnBARCODE2D = New Global.System.Data.DataColumn("BARCODE2D", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBARCODE2D)
            Me.columnIMPRONTABIOMETRICA = New Global.System.Data.DataColumn("IMPRONTABIOMETRICA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMPRONTABIOMETRICA)
            Me.columnVALORECORRENTE = New Global.System.Data.DataColumn("VALORECORRENTE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVALORECORRENTE)
            Me.columnFIDOMASSIMO = New Global.System.Data.DataColumn("FIDOMASSIMO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFIDOMASSIMO)
            Me.columnUNITA = New Global.System.Data.DataColumn("UNITA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUNITA)
            Me.columnTIPO = New Global.System.Data.DataColumn("TIPO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPO)
            Me.columnTOTALEACQUISTI = New Global.System.Data.DataColumn("TOTALEACQUISTI", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTALEACQUISTI)
            Me.columnCLIENTE = New Global.System.Data.DataColumn("CLIENTE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCLIENTE)
            Me.columnDENOMINAZIONE.AllowDBNull = false
            Me.columnDENOMINAZIONE.MaxLength = 2147483647
            Me.columnCODFIDELITYCARDS.AllowDBNull = false
            Me.columnCODFIDELITYCARDS.MaxLength = 16
            Me.columnBARCODE.AllowDBNull = false
            Me.columnBARCODE.MaxLength = 50
            Me.columnBARCODE2D.AllowDBNull = false
            Me.columnBARCODE2D.MaxLength = 50
            Me.columnIMPRONTABIOMETRICA.AllowDBNull = false
            Me.columnIMPRONTABIOMETRICA.MaxLength = 50
            Me.columnVALORECORRENTE.AllowDBNull = false
            Me.columnFIDOMASSIMO.AllowDBNull = false
            Me.columnUNITA.AllowDBNull = false
            Me.columnUNITA.MaxLength = 50
            Me.columnTIPO.AllowDBNull = false
            Me.columnTIPO.MaxLength = 50
            Me.columnTOTALEACQUISTI.ReadOnly = true
            Me.columnCLIENTE.MaxLength = 100
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow() As SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow
            Return CType(Me.NewRow,SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERowChangedEvent) Is Nothing) Then
                RaiseEvent SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERowChanged(Me, New SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERowChangeEvent(CType(e.Row,SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERowChangingEvent) Is Nothing) Then
                RaiseEvent SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERowChanging(Me, New SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERowChangeEvent(CType(e.Row,SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERowDeleted(Me, New SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERowChangeEvent(CType(e.Row,SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATERow), e.Action))
            End If
        End Sub
        
    End Class
    
End Class
