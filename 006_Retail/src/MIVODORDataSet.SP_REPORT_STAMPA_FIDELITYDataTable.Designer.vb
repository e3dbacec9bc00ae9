Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnDATA = New Global.System.Data.DataColumn("DATA", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATA)
            Me.columnIMPEGNO = New Global.System.Data.DataColumn("IMPEGNO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMPEGNO)
            Me.columnSCO_MAG = New Global.System.Data.DataColumn("SCO_MAG", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSCO_MAG)
            Me.columnCONVENZIONE = New Global.System.Data.DataColumn("CONVENZIONE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONVENZIONE)
            Me.columnPACCHETTO = New Global.System.Data.DataColumn("PACCHETTO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPACCHETTO)
            Me.columnIMPORTO = New Global.System.Data.DataColumn("IMPORTO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMPORTO)
            Me.columnTOTOMBRELLONI = New Global.System.Data.DataColumn("TOTOMBRELLONI", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTOMBRELLONI)
            Me.columnTOTCABINE = New Global.System.Data.DataColumn("TOTCABINE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTCABINE)
            Me.columnTOTSITI = New Global.System.Data.DataColumn("TOTSITI", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTSITI)
            Me.columnTOTACCESSORI = New Global.System.Data.DataColumn("TOTACCESSORI", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTACCESSORI)
            Me.columnTOTINGRESSI = New Global.System.Data.DataColumn("TOTINGRESSI", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTINGRESSI)
            Me.columnDATA.AllowDBNull = false
            Me.columnIMPEGNO.AllowDBNull = false
            Me.columnIMPEGNO.MaxLength = 16
            Me.columnSCO_MAG.AllowDBNull = false
            Me.columnCONVENZIONE.AllowDBNull = false
            Me.columnPACCHETTO.AllowDBNull = false
            Me.columnIMPORTO.ReadOnly = true
            Me.columnTOTOMBRELLONI.AllowDBNull = false
            Me.columnTOTCABINE.AllowDBNull = false
            Me.columnTOTSITI.AllowDBNull = false
            Me.columnTOTACCESSORI.AllowDBNull = false
            Me.columnTOTINGRESSI.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERow() As SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERow
            Return CType(Me.NewRow,SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERowChangedEvent) Is Nothing) Then
                RaiseEvent SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERowChanged(Me, New SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERowChangeEvent(CType(e.Row,SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERowChangingEvent) Is Nothing) Then
                RaiseEvent SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERowChanging(Me, New SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERowChangeEvent(CType(e.Row,SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERowDeleted(Me, New SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERowChangeEvent(CType(e.Row,SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERowDeleting(Me, New SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERowChangeEvent(CType(e.Row,SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERow(ByVal row As SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATERow)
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
            attribute2.FixedValue = "SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATEDataTable"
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
    Partial Public Class SP_REPORT_STAMPA_FIDELITYDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnBARCODE As Global.System.Data.DataColumn
        
        Private columnNOME As Global.System.Data.DataColumn
        
        Private columnCOGNOME As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_REPORT_STAMPA_FIDELITY"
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
        Public ReadOnly Property BARCODEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBARCODE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NOMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COGNOMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOGNOME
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_REPORT_STAMPA_FIDELITYRow
            Get
                Return CType(Me.Rows(index),SP_REPORT_STAMPA_FIDELITYRow)
            End Get
        End Property
        
        Public Event SP_REPORT_STAMPA_FIDELITYRowChanging As SP_REPORT_STAMPA_FIDELITYRowChangeEventHandler
        
        Public Event SP_REPORT_STAMPA_FIDELITYRowChanged As SP_REPORT_STAMPA_FIDELITYRowChangeEventHandler
        
        Public Event SP_REPORT_STAMPA_FIDELITYRowDeleting As SP_REPORT_STAMPA_FIDELITYRowChangeEventHandler
        
        Public Event SP_REPORT_STAMPA_FIDELITYRowDeleted As SP_REPORT_STAMPA_FIDELITYRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_REPORT_STAMPA_FIDELITYRow(ByVal row As SP_REPORT_STAMPA_FIDELITYRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_REPORT_STAMPA_FIDELITYRow(ByVal BARCODE As String, ByVal NOME As String, ByVal COGNOME As String) As SP_REPORT_STAMPA_FIDELITYRow
            Dim rowSP_REPORT_STAMPA_FIDELITYRow As SP_REPORT_STAMPA_FIDELITYRow = CType(Me.NewRow,SP_REPORT_STAMPA_FIDELITYRow)
            Dim columnValuesArray() As Object = New Object() {BARCODE, NOME, COGNOME}
            rowSP_REPORT_STAMPA_FIDELITYRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_REPORT_STAMPA_FIDELITYRow)
            Return rowSP_REPORT_STAMPA_FIDELITYRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_REPORT_STAMPA_FIDELITYDataTable = CType(MyBase.Clone,SP_REPORT_STAMPA_FIDELITYDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_REPORT_STAMPA_FIDELITYDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnBARCODE = MyBase.Columns("BARCODE")
            Me.columnNOME = MyBase.Columns("NOME")
            Me.columnCOGNOME = MyBase.Columns("COGNOME")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnBARCODE = New Global.System.Data.DataColumn("BARCODE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBARCODE)
            Me.columnNOME = New Global.System.Data.DataColumn("NOME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOME)
            Me.columnCOGNOME = New Global.System.Data.DataColumn("COGNOME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOGNOME)
            Me.columnBARCODE.ReadOnly = true
            Me.columnBARCODE.MaxLength = 52
            Me.columnNOME.ReadOnly = true
            Me.columnNOME.MaxLength = 100
            Me.columnCOGNOME.ReadOnly = true
            Me.columnCOGNOME.MaxLength = 100
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_REPORT_STAMPA_FIDELITYRow() As SP_REPORT_STAMPA_FIDELITYRow
            Return CType(Me.NewRow,SP_REPORT_STAMPA_FIDELITYRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_REPORT_STAMPA_FIDELITYRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_REPORT_STAMPA_FIDELITYRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_REPORT_STAMPA_FIDELITYRowChangedEvent) Is Nothing) Then
                RaiseEvent SP_REPORT_STAMPA_FIDELITYRowChanged(Me, New SP_REPORT_STAMPA_FIDELITYRowChangeEvent(CType(e.Row,SP_REPORT_STAMPA_FIDELITYRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_REPORT_STAMPA_FIDELITYRowChangingEvent) Is Nothing) Then
                RaiseEvent SP_REPORT_STAMPA_FIDELITYRowChanging(Me, New SP_REPORT_STAMPA_FIDELITYRowChangeEvent(CType(e.Row,SP_REPORT_STAMPA_FIDELITYRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_REPORT_STAMPA_FIDELITYRowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_REPORT_STAMPA_FIDELITYRowDeleted(Me, New SP_REPORT_STAMPA_FIDELITYRowChangeEvent(CType(e.Row,SP_REPORT_STAMPA_FIDELITYRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_REPORT_STAMPA_FIDELITYRowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_REPORT_STAMPA_FIDELITYRowDeleting(Me, New SP_REPORT_STAMPA_FIDELITYRowChangeEvent(CType(e.Row,SP_REPORT_STAMPA_FIDELITYRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_REPORT_STAMPA_FIDELITYRow(ByVal row As SP_REPORT_STAMPA_FIDELITYRow)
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
            attribute2.FixedValue = "SP_REPORT_STAMPA_FIDELITYDataTable"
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
    Partial Public Class SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICADataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnCODICE_PRODOTTO As Global.System.Data.DataColumn
        
        Private columnDESCRIZIONE As Global.System.Data.DataColumn
        
        Private columnU_M__VENDITA As Global.System.Data.DataColumn
        
        Private columnQTAVENDUTA As Global.System.Data.DataColumn
        
        Private columnPREZZO_IVATO As Global.System.Data.DataColumn
        
        Private columnPREZZO_NETTO As Global.System.Data.DataColumn
        
        Private columnPREZZO_QUANTITA As Global.System.Data.DataColumn
        
        Private columnSUDDIVISORE As Global.System.Data.DataColumn
        
        Private columnPESO As Global.System.Data.DataColumn
        
        Public Event SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARowChanging As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARowChangeEventHandler
        
        Public Event SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARowChanged As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARowChangeEventHandler
        
        Public Event SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARowDeleting As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARowChangeEventHandler
        
        Public Event SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARowDeleted As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICARowChangeEventHandler
        
    End Class
    
End Class
