Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_STAT_FIDELITY_BY_CLIENTEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Public Event SP_STAT_FIDELITY_BY_CLIENTERowChanging As SP_STAT_FIDELITY_BY_CLIENTERowChangeEventHandler
        
        Public Event SP_STAT_FIDELITY_BY_CLIENTERowChanged As SP_STAT_FIDELITY_BY_CLIENTERowChangeEventHandler
        
        Public Event SP_STAT_FIDELITY_BY_CLIENTERowDeleting As SP_STAT_FIDELITY_BY_CLIENTERowChangeEventHandler
        
        Public Event SP_STAT_FIDELITY_BY_CLIENTERowDeleted As SP_STAT_FIDELITY_BY_CLIENTERowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_STAT_FIDELITY_BY_CLIENTERow(ByVal row As SP_STAT_FIDELITY_BY_CLIENTERow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_STAT_FIDELITY_BY_CLIENTERow( _
                    ByVal DENOMINAZIONE As String,  _
                    ByVal CODFIDELITYCARDS As String,  _
                    ByVal BARCODE As String,  _
                    ByVal BARCODE2D As String,  _
                    ByVal IMPRONTABIOMETRICA As String,  _
                    ByVal VALORECORRENTE As Decimal,  _
                    ByVal FIDOMASSIMO As Double,  _
                    ByVal UNITA As String,  _
                    ByVal TIPO As String,  _
                    ByVal TOTALEACQUISTI As Decimal) As SP_STAT_FIDELITY_BY_CLIENTERow
            Dim rowSP_STAT_FIDELITY_BY_CLIENTERow As SP_STAT_FIDELITY_BY_CLIENTERow = CType(Me.NewRow,SP_STAT_FIDELITY_BY_CLIENTERow)
            Dim columnValuesArray() As Object = New Object() {DENOMINAZIONE, CODFIDELITYCARDS, BARCODE, BARCODE2D, IMPRONTABIOMETRICA, VALORECORRENTE, FIDOMASSIMO, UNITA, TIPO, TOTALEACQUISTI}
            rowSP_STAT_FIDELITY_BY_CLIENTERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_STAT_FIDELITY_BY_CLIENTERow)
            Return rowSP_STAT_FIDELITY_BY_CLIENTERow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_STAT_FIDELITY_BY_CLIENTEDataTable = CType(MyBase.Clone,SP_STAT_FIDELITY_BY_CLIENTEDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_STAT_FIDELITY_BY_CLIENTEDataTable()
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
            Me.columnDENOMINAZIONE.MaxLength = 100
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
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_STAT_FIDELITY_BY_CLIENTERow() As SP_STAT_FIDELITY_BY_CLIENTERow
            Return CType(Me.NewRow,SP_STAT_FIDELITY_BY_CLIENTERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_STAT_FIDELITY_BY_CLIENTERow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_STAT_FIDELITY_BY_CLIENTERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_STAT_FIDELITY_BY_CLIENTERowChangedEvent) Is Nothing) Then
                RaiseEvent SP_STAT_FIDELITY_BY_CLIENTERowChanged(Me, New SP_STAT_FIDELITY_BY_CLIENTERowChangeEvent(CType(e.Row,SP_STAT_FIDELITY_BY_CLIENTERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_STAT_FIDELITY_BY_CLIENTERowChangingEvent) Is Nothing) Then
                RaiseEvent SP_STAT_FIDELITY_BY_CLIENTERowChanging(Me, New SP_STAT_FIDELITY_BY_CLIENTERowChangeEvent(CType(e.Row,SP_STAT_FIDELITY_BY_CLIENTERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_STAT_FIDELITY_BY_CLIENTERowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_STAT_FIDELITY_BY_CLIENTERowDeleted(Me, New SP_STAT_FIDELITY_BY_CLIENTERowChangeEvent(CType(e.Row,SP_STAT_FIDELITY_BY_CLIENTERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_STAT_FIDELITY_BY_CLIENTERowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_STAT_FIDELITY_BY_CLIENTERowDeleting(Me, New SP_STAT_FIDELITY_BY_CLIENTERowChangeEvent(CType(e.Row,SP_STAT_FIDELITY_BY_CLIENTERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_STAT_FIDELITY_BY_CLIENTERow(ByVal row As SP_STAT_FIDELITY_BY_CLIENTERow)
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
            attribute2.FixedValue = "SP_STAT_FIDELITY_BY_CLIENTEDataTable"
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
    Partial Public Class SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnCODFIDELITYCARDS As Global.System.Data.DataColumn
        
        Private columnDESCRIZIONE As Global.System.Data.DataColumn
        
        Private columnVALOREPRECEDENTE As Global.System.Data.DataColumn
        
        Private columnVARIAZIONE As Global.System.Data.DataColumn
        
        Private columnVALORECORRENTE As Global.System.Data.DataColumn
        
        Private columnDATAULTIMOAGGIORNAMENTO As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE"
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
        Public ReadOnly Property CODFIDELITYCARDSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODFIDELITYCARDS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DESCRIZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VALOREPRECEDENTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVALOREPRECEDENTE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VARIAZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVARIAZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VALORECORRENTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVALORECORRENTE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATAULTIMOAGGIORNAMENTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATAULTIMOAGGIORNAMENTO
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERow
            Get
                Return CType(Me.Rows(index),SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERow)
            End Get
        End Property
        
        Public Event SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERowChanging As SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERowChangeEventHandler
        
        Public Event SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERowChanged As SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERowChangeEventHandler
        
        Public Event SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERowDeleting As SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERowChangeEventHandler
        
        Public Event SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERowDeleted As SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERow(ByVal row As SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERow(ByVal CODFIDELITYCARDS As String, ByVal DESCRIZIONE As String, ByVal VALOREPRECEDENTE As Double, ByVal VARIAZIONE As Double, ByVal VALORECORRENTE As Decimal, ByVal DATAULTIMOAGGIORNAMENTO As Date) As SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERow
            Dim rowSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERow As SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERow = CType(Me.NewRow,SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERow)
            Dim columnValuesArray() As Object = New Object() {CODFIDELITYCARDS, DESCRIZIONE, VALOREPRECEDENTE, VARIAZIONE, VALORECORRENTE, DATAULTIMOAGGIORNAMENTO}
            rowSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERow)
            Return rowSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTEDataTable = CType(MyBase.Clone,SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTEDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTEDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCODFIDELITYCARDS = MyBase.Columns("CODFIDELITYCARDS")
            Me.columnDESCRIZIONE = MyBase.Columns("DESCRIZIONE")
            Me.columnVALOREPRECEDENTE = MyBase.Columns("VALOREPRECEDENTE")
            Me.columnVARIAZIONE = MyBase.Columns("VARIAZIONE")
            Me.columnVALORECORRENTE = MyBase.Columns("VALORECORRENTE")
            Me.columnDATAULTIMOAGGIORNAMENTO = MyBase.Columns("DATAULTIMOAGGIORNAMENTO")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCODFIDELITYCARDS = New Global.System.Data.DataColumn("CODFIDELITYCARDS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODFIDELITYCARDS)
            Me.columnDESCRIZIONE = New Global.System.Data.DataColumn("DESCRIZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIZIONE)
            Me.columnVALOREPRECEDENTE = New Global.System.Data.DataColumn("VALOREPRECEDENTE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVALOREPRECEDENTE)
            Me.columnVARIAZIONE = New Global.System.Data.DataColumn("VARIAZIONE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVARIAZIONE)
            Me.columnVALORECORRENTE = New Global.System.Data.DataColumn("VALORECORRENTE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVALORECORRENTE)
            Me.columnDATAULTIMOAGGIORNAMENTO = New Global.System.Data.DataColumn("DATAULTIMOAGGIORNAMENTO", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATAULTIMOAGGIORNAMENTO)
            Me.columnCODFIDELITYCARDS.AllowDBNull = false
            Me.columnCODFIDELITYCARDS.MaxLength = 16
            Me.columnDESCRIZIONE.AllowDBNull = false
            Me.columnDESCRIZIONE.MaxLength = 50
            Me.columnVALOREPRECEDENTE.ReadOnly = true
            Me.columnVARIAZIONE.AllowDBNull = false
            Me.columnVALORECORRENTE.AllowDBNull = false
            Me.columnDATAULTIMOAGGIORNAMENTO.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERow() As SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERow
            Return CType(Me.NewRow,SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTERow)
        End Function
        
    End Class
    
End Class
