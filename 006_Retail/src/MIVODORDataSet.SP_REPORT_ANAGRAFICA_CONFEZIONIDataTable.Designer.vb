Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_GET_DDTDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_GET_DDTRow(ByVal row As SP_GET_DDTRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_GET_DDTRow(ByVal Codice As String, ByVal Descrizione As String, ByVal U_M_ As String, ByVal Q_tà_EVASA As Double, ByVal PREZZO_UNITARIO As Double, ByVal TOTALE As Double) As SP_GET_DDTRow
            Dim rowSP_GET_DDTRow As SP_GET_DDTRow = CType(Me.NewRow,SP_GET_DDTRow)
            Dim columnValuesArray() As Object = New Object() {Codice, Descrizione, U_M_, Q_tà_EVASA, PREZZO_UNITARIO, TOTALE}
            rowSP_GET_DDTRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_GET_DDTRow)
            Return rowSP_GET_DDTRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_GET_DDTDataTable = CType(MyBase.Clone,SP_GET_DDTDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_GET_DDTDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCodice = MyBase.Columns("Codice")
            Me.columnDescrizione = MyBase.Columns("Descrizione")
            Me.columnU_M_ = MyBase.Columns("U_M_")
            Me.columnQ_tà_EVASA = MyBase.Columns("Q_tà EVASA")
            Me.columnPREZZO_UNITARIO = MyBase.Columns("PREZZO UNITARIO")
            Me.columnTOTALE = MyBase.Columns("TOTALE")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCodice = New Global.System.Data.DataColumn("Codice", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodice)
            Me.columnDescrizione = New Global.System.Data.DataColumn("Descrizione", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescrizione)
            Me.columnU_M_ = New Global.System.Data.DataColumn("U_M_", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnU_M_)
            Me.columnQ_tà_EVASA = New Global.System.Data.DataColumn("Q_tà EVASA", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQ_tà_EVASA)
            Me.columnPREZZO_UNITARIO = New Global.System.Data.DataColumn("PREZZO UNITARIO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREZZO_UNITARIO)
            Me.columnTOTALE = New Global.System.Data.DataColumn("TOTALE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTALE)
            Me.columnCodice.AllowDBNull = false
            Me.columnCodice.MaxLength = 16
            Me.columnDescrizione.AllowDBNull = false
            Me.columnDescrizione.MaxLength = 100
            Me.columnU_M_.AllowDBNull = false
            Me.columnU_M_.Caption = "U.M."
            Me.columnU_M_.MaxLength = 5
            Me.columnQ_tà_EVASA.AllowDBNull = false
            Me.columnQ_tà_EVASA.Caption = "Q.tà EVASA"
            Me.columnPREZZO_UNITARIO.AllowDBNull = false
            Me.columnTOTALE.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_GET_DDTRow() As SP_GET_DDTRow
            Return CType(Me.NewRow,SP_GET_DDTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_GET_DDTRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_GET_DDTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_GET_DDTRowChangedEvent) Is Nothing) Then
                RaiseEvent SP_GET_DDTRowChanged(Me, New SP_GET_DDTRowChangeEvent(CType(e.Row,SP_GET_DDTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_GET_DDTRowChangingEvent) Is Nothing) Then
                RaiseEvent SP_GET_DDTRowChanging(Me, New SP_GET_DDTRowChangeEvent(CType(e.Row,SP_GET_DDTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_GET_DDTRowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_GET_DDTRowDeleted(Me, New SP_GET_DDTRowChangeEvent(CType(e.Row,SP_GET_DDTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_GET_DDTRowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_GET_DDTRowDeleting(Me, New SP_GET_DDTRowChangeEvent(CType(e.Row,SP_GET_DDTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_GET_DDTRow(ByVal row As SP_GET_DDTRow)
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
            attribute2.FixedValue = "SP_GET_DDTDataTable"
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
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SP_REPORT_ANAGRAFICA_CONFEZIONIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnCODCONFOR As Global.System.Data.DataColumn
        
        Private columnDENOMINAZIONE As Global.System.Data.DataColumn
        
        Private columnMARCA As Global.System.Data.DataColumn
        
        Private columnUDMACQUISTO As Global.System.Data.DataColumn
        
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
            Me.TableName = "SP_REPORT_ANAGRAFICA_CONFEZIONI"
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
        Public ReadOnly Property CODCONFORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODCONFOR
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_REPORT_ANAGRAFICA_CONFEZIONIRow
            Get
                Return CType(Me.Rows(index),SP_REPORT_ANAGRAFICA_CONFEZIONIRow)
            End Get
        End Property
        
        Public Event SP_REPORT_ANAGRAFICA_CONFEZIONIRowChanging As SP_REPORT_ANAGRAFICA_CONFEZIONIRowChangeEventHandler
        
        Public Event SP_REPORT_ANAGRAFICA_CONFEZIONIRowChanged As SP_REPORT_ANAGRAFICA_CONFEZIONIRowChangeEventHandler
        
        Public Event SP_REPORT_ANAGRAFICA_CONFEZIONIRowDeleting As SP_REPORT_ANAGRAFICA_CONFEZIONIRowChangeEventHandler
        
        Public Event SP_REPORT_ANAGRAFICA_CONFEZIONIRowDeleted As SP_REPORT_ANAGRAFICA_CONFEZIONIRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_REPORT_ANAGRAFICA_CONFEZIONIRow(ByVal row As SP_REPORT_ANAGRAFICA_CONFEZIONIRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_REPORT_ANAGRAFICA_CONFEZIONIRow(ByVal CODCONFOR As String, ByVal DENOMINAZIONE As String, ByVal MARCA As String, ByVal UDMACQUISTO As String, ByVal PRZACQ As Double, ByVal PRZVEN As Double, ByVal BARCODE As String, ByVal IVA As Byte, ByVal CATEGORIA As String, ByVal GRUPPO As String, ByVal SETTORE As String) As SP_REPORT_ANAGRAFICA_CONFEZIONIRow
            Dim rowSP_REPORT_ANAGRAFICA_CONFEZIONIRow As SP_REPORT_ANAGRAFICA_CONFEZIONIRow = CType(Me.NewRow,SP_REPORT_ANAGRAFICA_CONFEZIONIRow)
            Dim columnValuesArray() As Object = New Object() {CODCONFOR, DENOMINAZIONE, MARCA, UDMACQUISTO, PRZACQ, PRZVEN, BARCODE, IVA, CATEGORIA, GRUPPO, SETTORE}
            rowSP_REPORT_ANAGRAFICA_CONFEZIONIRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_REPORT_ANAGRAFICA_CONFEZIONIRow)
            Return rowSP_REPORT_ANAGRAFICA_CONFEZIONIRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_REPORT_ANAGRAFICA_CONFEZIONIDataTable = CType(MyBase.Clone,SP_REPORT_ANAGRAFICA_CONFEZIONIDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_REPORT_ANAGRAFICA_CONFEZIONIDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCODCONFOR = MyBase.Columns("CODCONFOR")
            Me.columnDENOMINAZIONE = MyBase.Columns("DENOMINAZIONE")
            Me.columnMARCA = MyBase.Columns("MARCA")
            Me.columnUDMACQUISTO = MyBase.Columns("UDMACQUISTO")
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
            Me.columnCODCONFOR = New Global.System.Data.DataColumn("CODCONFOR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODCONFOR)
            Me.columnDENOMINAZIONE = New Global.System.Data.DataColumn("DENOMINAZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDENOMINAZIONE)
            Me.columnMARCA = New Global.System.Data.DataColumn("MARCA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMARCA)
            Me.columnUDMACQUISTO = New Global.System.Data.DataColumn("UDMACQUISTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUDMACQUISTO)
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
            Me.columnCODCONFOR.MaxLength = 16
            Me.columnDENOMINAZIONE.MaxLength = 200
            Me.columnMARCA.AllowDBNull = false
            Me.columnMARCA.MaxLength = 50
            Me.columnUDMACQUISTO.ReadOnly = true
            Me.columnUDMACQUISTO.MaxLength = 4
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
        Public Function NewSP_REPORT_ANAGRAFICA_CONFEZIONIRow() As SP_REPORT_ANAGRAFICA_CONFEZIONIRow
            Return CType(Me.NewRow,SP_REPORT_ANAGRAFICA_CONFEZIONIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_REPORT_ANAGRAFICA_CONFEZIONIRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_REPORT_ANAGRAFICA_CONFEZIONIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_REPORT_ANAGRAFICA_CONFEZIONIRowChangedEvent) Is Nothing) Then
                RaiseEvent SP_REPORT_ANAGRAFICA_CONFEZIONIRowChanged(Me, New SP_REPORT_ANAGRAFICA_CONFEZIONIRowChangeEvent(CType(e.Row,SP_REPORT_ANAGRAFICA_CONFEZIONIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_REPORT_ANAGRAFICA_CONFEZIONIRowChangingEvent) Is Nothing) Then
                RaiseEvent SP_REPORT_ANAGRAFICA_CONFEZIONIRowChanging(Me, New SP_REPORT_ANAGRAFICA_CONFEZIONIRowChangeEvent(CType(e.Row,SP_REPORT_ANAGRAFICA_CONFEZIONIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_REPORT_ANAGRAFICA_CONFEZIONIRowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_REPORT_ANAGRAFICA_CONFEZIONIRowDeleted(Me, New SP_REPORT_ANAGRAFICA_CONFEZIONIRowChangeEvent(CType(e.Row,SP_REPORT_ANAGRAFICA_CONFEZIONIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_REPORT_ANAGRAFICA_CONFEZIONIRowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_REPORT_ANAGRAFICA_CONFEZIONIRowDeleting(Me, New SP_REPORT_ANAGRAFICA_CONFEZIONIRowChangeEvent(CType(e.Row,SP_REPORT_ANAGRAFICA_CONFEZIONIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_REPORT_ANAGRAFICA_CONFEZIONIRow(ByVal row As SP_REPORT_ANAGRAFICA_CONFEZIONIRow)
            Me.Rows.Remove(row)
        End Sub
    End Class
    
End Class
