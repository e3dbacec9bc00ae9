Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLADataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CODINFORETEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODINFORETE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DENOMINAZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDENOMINAZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SOTTOTITOLOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSOTTOTITOLO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BARCODEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBARCODE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property USCITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSCITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRZVENColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRZVEN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATAPUBBLICAZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATAPUBBLICAZIONE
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARow
            Get
                Return CType(Me.Rows(index),SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARow(ByVal row As SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARow(ByVal CODINFORETE As String, ByVal DENOMINAZIONE As String, ByVal SOTTOTITOLO As String, ByVal BARCODE As String, ByVal USCITA As String, ByVal PRZVEN As Decimal, ByVal DATAPUBBLICAZIONE As String) As SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARow
            Dim rowSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARow As SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARow = CType(Me.NewRow,SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARow)
            Dim columnValuesArray() As Object = New Object() {CODINFORETE, DENOMINAZIONE, SOTTOTITOLO, BARCODE, USCITA, PRZVEN, DATAPUBBLICAZIONE}
            rowSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARow)
            Return rowSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLADataTable = CType(MyBase.Clone,SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLADataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLADataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCODINFORETE = MyBase.Columns("CODINFORETE")
            Me.columnDENOMINAZIONE = MyBase.Columns("DENOMINAZIONE")
            Me.columnSOTTOTITOLO = MyBase.Columns("SOTTOTITOLO")
            Me.columnBARCODE = MyBase.Columns("BARCODE")
            Me.columnUSCITA = MyBase.Columns("USCITA")
            Me.columnPRZVEN = MyBase.Columns("PRZVEN")
            Me.columnDATAPUBBLICAZIONE = MyBase.Columns("DATAPUBBLICAZIONE")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCODINFORETE = New Global.System.Data.DataColumn("CODINFORETE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODINFORETE)
            Me.columnDENOMINAZIONE = New Global.System.Data.DataColumn("DENOMINAZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDENOMINAZIONE)
            Me.columnSOTTOTITOLO = New Global.System.Data.DataColumn("SOTTOTITOLO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSOTTOTITOLO)
            Me.columnBARCODE = New Global.System.Data.DataColumn("BARCODE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBARCODE)
            Me.columnUSCITA = New Global.System.Data.DataColumn("USCITA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSCITA)
            Me.columnPRZVEN = New Global.System.Data.DataColumn("PRZVEN", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRZVEN)
            Me.columnDATAPUBBLICAZIONE = New Global.System.Data.DataColumn("DATAPUBBLICAZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATAPUBBLICAZIONE)
            Me.columnCODINFORETE.MaxLength = 12
            Me.columnDENOMINAZIONE.MaxLength = 50
            Me.columnSOTTOTITOLO.MaxLength = 80
            Me.columnBARCODE.MaxLength = 20
            Me.columnUSCITA.MaxLength = 5
            Me.columnDATAPUBBLICAZIONE.MaxLength = 8
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARow() As SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARow
            Return CType(Me.NewRow,SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARowChangedEvent) Is Nothing) Then
                RaiseEvent SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARowChanged(Me, New SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARowChangeEvent(CType(e.Row,SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARowChangingEvent) Is Nothing) Then
                RaiseEvent SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARowChanging(Me, New SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARowChangeEvent(CType(e.Row,SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARowDeleted(Me, New SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARowChangeEvent(CType(e.Row,SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARowDeleting(Me, New SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARowChangeEvent(CType(e.Row,SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARow(ByVal row As SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLARow)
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
            attribute2.FixedValue = "SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLADataTable"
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
    Partial Public Class SP_READ_ORDINE_LOGISTADataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnAAMS As Global.System.Data.DataColumn
        
        Private columnQuantita As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_READ_ORDINE_LOGISTA"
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
        Public ReadOnly Property AAMSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAAMS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QuantitaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQuantita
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_READ_ORDINE_LOGISTARow
            Get
                Return CType(Me.Rows(index),SP_READ_ORDINE_LOGISTARow)
            End Get
        End Property
        
        Public Event SP_READ_ORDINE_LOGISTARowChanging As SP_READ_ORDINE_LOGISTARowChangeEventHandler
        
        Public Event SP_READ_ORDINE_LOGISTARowChanged As SP_READ_ORDINE_LOGISTARowChangeEventHandler
        
        Public Event SP_READ_ORDINE_LOGISTARowDeleting As SP_READ_ORDINE_LOGISTARowChangeEventHandler
        
        Public Event SP_READ_ORDINE_LOGISTARowDeleted As SP_READ_ORDINE_LOGISTARowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_READ_ORDINE_LOGISTARow(ByVal row As SP_READ_ORDINE_LOGISTARow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_READ_ORDINE_LOGISTARow(ByVal AAMS As Integer, ByVal Quantita As Double) As SP_READ_ORDINE_LOGISTARow
            Dim rowSP_READ_ORDINE_LOGISTARow As SP_READ_ORDINE_LOGISTARow = CType(Me.NewRow,SP_READ_ORDINE_LOGISTARow)
            Dim columnValuesArray() As Object = New Object() {AAMS, Quantita}
            rowSP_READ_ORDINE_LOGISTARow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_READ_ORDINE_LOGISTARow)
            Return rowSP_READ_ORDINE_LOGISTARow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_READ_ORDINE_LOGISTADataTable = CType(MyBase.Clone,SP_READ_ORDINE_LOGISTADataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_READ_ORDINE_LOGISTADataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnAAMS = MyBase.Columns("AAMS")
            Me.columnQuantita = MyBase.Columns("Quantita")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnAAMS = New Global.System.Data.DataColumn("AAMS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAAMS)
            Me.columnQuantita = New Global.System.Data.DataColumn("Quantita", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQuantita)
            Me.columnAAMS.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_READ_ORDINE_LOGISTARow() As SP_READ_ORDINE_LOGISTARow
            Return CType(Me.NewRow,SP_READ_ORDINE_LOGISTARow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_READ_ORDINE_LOGISTARow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_READ_ORDINE_LOGISTARow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_READ_ORDINE_LOGISTARowChangedEvent) Is Nothing) Then
                RaiseEvent SP_READ_ORDINE_LOGISTARowChanged(Me, New SP_READ_ORDINE_LOGISTARowChangeEvent(CType(e.Row,SP_READ_ORDINE_LOGISTARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_READ_ORDINE_LOGISTARowChangingEvent) Is Nothing) Then
                RaiseEvent SP_READ_ORDINE_LOGISTARowChanging(Me, New SP_READ_ORDINE_LOGISTARowChangeEvent(CType(e.Row,SP_READ_ORDINE_LOGISTARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_READ_ORDINE_LOGISTARowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_READ_ORDINE_LOGISTARowDeleted(Me, New SP_READ_ORDINE_LOGISTARowChangeEvent(CType(e.Row,SP_READ_ORDINE_LOGISTARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_READ_ORDINE_LOGISTARowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_READ_ORDINE_LOGISTARowDeleting(Me, New SP_READ_ORDINE_LOGISTARowChangeEvent(CType(e.Row,SP_READ_ORDINE_LOGISTARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_READ_ORDINE_LOGISTARow(ByVal row As SP_READ_ORDINE_LOGISTARow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
