Option Strict Off
Option Explicit On

Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_RESI_FORNITIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Public Event RPT_RESI_FORNITIRowDeleted As RPT_RESI_FORNITIRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddRPT_RESI_FORNITIRow(ByVal row As RPT_RESI_FORNITIRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddRPT_RESI_FORNITIRow(ByVal TITOLO As String, ByVal NUMERO As String, ByVal DATAUSCITA As String, ByVal PREZZONETTO As Decimal, ByVal COPIERESE As Decimal, ByVal PREZZOVENDITA As Decimal, ByVal FORNITO As Decimal) As RPT_RESI_FORNITIRow
            Dim rowRPT_RESI_FORNITIRow As RPT_RESI_FORNITIRow = CType(Me.NewRow,RPT_RESI_FORNITIRow)
            Dim columnValuesArray() As Object = New Object() {TITOLO, NUMERO, DATAUSCITA, PREZZONETTO, COPIERESE, PREZZOVENDITA, FORNITO}
            rowRPT_RESI_FORNITIRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRPT_RESI_FORNITIRow)
            Return rowRPT_RESI_FORNITIRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RPT_RESI_FORNITIDataTable = CType(MyBase.Clone,RPT_RESI_FORNITIDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RPT_RESI_FORNITIDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnTITOLO = Me.Columns("TITOLO")
            Me.columnNUMERO = Me.Columns("NUMERO")
            Me.columnDATAUSCITA = Me.Columns("DATAUSCITA")
            Me.columnPREZZONETTO = Me.Columns("PREZZONETTO")
            Me.columnCOPIERESE = Me.Columns("COPIERESE")
            Me.columnPREZZOVENDITA = Me.Columns("PREZZOVENDITA")
            Me.columnFORNITO = Me.Columns("FORNITO")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnTITOLO = New Global.System.Data.DataColumn("TITOLO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnTITOLO)
            Me.columnNUMERO = New Global.System.Data.DataColumn("NUMERO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnNUMERO)
            Me.columnDATAUSCITA = New Global.System.Data.DataColumn("DATAUSCITA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnDATAUSCITA)
            Me.columnPREZZONETTO = New Global.System.Data.DataColumn("PREZZONETTO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnPREZZONETTO)
            Me.columnCOPIERESE = New Global.System.Data.DataColumn("COPIERESE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnCOPIERESE)
            Me.columnPREZZOVENDITA = New Global.System.Data.DataColumn("PREZZOVENDITA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnPREZZOVENDITA)
            Me.columnFORNITO = New Global.System.Data.DataColumn("FORNITO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnFORNITO)
            Me.columnNUMERO.Caption = "SOTTOTITOLO"
            Me.columnDATAUSCITA.Caption = "BARCODE"
            Me.columnPREZZONETTO.Caption = "BARCODEUSCITA"
            Me.columnCOPIERESE.Caption = "PREZZOACQUISTO"
            Me.columnFORNITO.Caption = "QTAEVASA"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRPT_RESI_FORNITIRow() As RPT_RESI_FORNITIRow
            Return CType(Me.NewRow,RPT_RESI_FORNITIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RPT_RESI_FORNITIRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RPT_RESI_FORNITIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RPT_RESI_FORNITIRowChangedEvent) Is Nothing) Then
                RaiseEvent RPT_RESI_FORNITIRowChanged(Me, New RPT_RESI_FORNITIRowChangeEvent(CType(e.Row,RPT_RESI_FORNITIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RPT_RESI_FORNITIRowChangingEvent) Is Nothing) Then
                RaiseEvent RPT_RESI_FORNITIRowChanging(Me, New RPT_RESI_FORNITIRowChangeEvent(CType(e.Row,RPT_RESI_FORNITIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RPT_RESI_FORNITIRowDeletedEvent) Is Nothing) Then
                RaiseEvent RPT_RESI_FORNITIRowDeleted(Me, New RPT_RESI_FORNITIRowChangeEvent(CType(e.Row,RPT_RESI_FORNITIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RPT_RESI_FORNITIRowDeletingEvent) Is Nothing) Then
                RaiseEvent RPT_RESI_FORNITIRowDeleting(Me, New RPT_RESI_FORNITIRowChangeEvent(CType(e.Row,RPT_RESI_FORNITIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveRPT_RESI_FORNITIRow(ByVal row As RPT_RESI_FORNITIRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As SETDATI = New SETDATI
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
            attribute2.FixedValue = "RPT_RESI_FORNITIDataTable"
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class STAMPA_PRENOTAZIONI_SPIAGGIADataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnDESCRIZIONE As Global.System.Data.DataColumn
        
        Private columnOGGETTO As Global.System.Data.DataColumn
        
        Private columnACCESSORIO As Global.System.Data.DataColumn
        
        Private columnRAGSOC As Global.System.Data.DataColumn
        
        Private columnDATAFINE As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "STAMPA_PRENOTAZIONI_SPIAGGIA"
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
        Public ReadOnly Property DESCRIZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OGGETTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOGGETTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ACCESSORIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACCESSORIO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RAGSOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRAGSOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATAFINEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATAFINE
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As STAMPA_PRENOTAZIONI_SPIAGGIARow
            Get
                Return CType(Me.Rows(index),STAMPA_PRENOTAZIONI_SPIAGGIARow)
            End Get
        End Property
        
        Public Event STAMPA_PRENOTAZIONI_SPIAGGIARowChanging As STAMPA_PRENOTAZIONI_SPIAGGIARowChangeEventHandler
        
        Public Event STAMPA_PRENOTAZIONI_SPIAGGIARowChanged As STAMPA_PRENOTAZIONI_SPIAGGIARowChangeEventHandler
        
        Public Event STAMPA_PRENOTAZIONI_SPIAGGIARowDeleting As STAMPA_PRENOTAZIONI_SPIAGGIARowChangeEventHandler
        
        Public Event STAMPA_PRENOTAZIONI_SPIAGGIARowDeleted As STAMPA_PRENOTAZIONI_SPIAGGIARowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSTAMPA_PRENOTAZIONI_SPIAGGIARow(ByVal row As STAMPA_PRENOTAZIONI_SPIAGGIARow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSTAMPA_PRENOTAZIONI_SPIAGGIARow(ByVal DESCRIZIONE As String, ByVal OGGETTO As String, ByVal ACCESSORIO As String, ByVal RAGSOC As String, ByVal DATAFINE As String) As STAMPA_PRENOTAZIONI_SPIAGGIARow
            Dim rowSTAMPA_PRENOTAZIONI_SPIAGGIARow As STAMPA_PRENOTAZIONI_SPIAGGIARow = CType(Me.NewRow,STAMPA_PRENOTAZIONI_SPIAGGIARow)
            Dim columnValuesArray() As Object = New Object() {DESCRIZIONE, OGGETTO, ACCESSORIO, RAGSOC, DATAFINE}
            rowSTAMPA_PRENOTAZIONI_SPIAGGIARow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSTAMPA_PRENOTAZIONI_SPIAGGIARow)
            Return rowSTAMPA_PRENOTAZIONI_SPIAGGIARow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As STAMPA_PRENOTAZIONI_SPIAGGIADataTable = CType(MyBase.Clone,STAMPA_PRENOTAZIONI_SPIAGGIADataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New STAMPA_PRENOTAZIONI_SPIAGGIADataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnDESCRIZIONE = Me.Columns("DESCRIZIONE")
            Me.columnOGGETTO = Me.Columns("OGGETTO")
            Me.columnACCESSORIO = Me.Columns("ACCESSORIO")
            Me.columnRAGSOC = Me.Columns("RAGSOC")
            Me.columnDATAFINE = Me.Columns("DATAFINE")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnDESCRIZIONE = New Global.System.Data.DataColumn("DESCRIZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnDESCRIZIONE)
            Me.columnOGGETTO = New Global.System.Data.DataColumn("OGGETTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnOGGETTO)
            Me.columnACCESSORIO = New Global.System.Data.DataColumn("ACCESSORIO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnACCESSORIO)
            Me.columnRAGSOC = New Global.System.Data.DataColumn("RAGSOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnRAGSOC)
            Me.columnDATAFINE = New Global.System.Data.DataColumn("DATAFINE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnDATAFINE)
            Me.columnDESCRIZIONE.Caption = "[CODICE PRODOTTO]"
            Me.columnOGGETTO.Caption = "[CODICE FORNITORE]"
            Me.columnACCESSORIO.Caption = "[DESCRIZIONE]"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSTAMPA_PRENOTAZIONI_SPIAGGIARow() As STAMPA_PRENOTAZIONI_SPIAGGIARow
            Return CType(Me.NewRow,STAMPA_PRENOTAZIONI_SPIAGGIARow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New STAMPA_PRENOTAZIONI_SPIAGGIARow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(STAMPA_PRENOTAZIONI_SPIAGGIARow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.STAMPA_PRENOTAZIONI_SPIAGGIARowChangedEvent) Is Nothing) Then
                RaiseEvent STAMPA_PRENOTAZIONI_SPIAGGIARowChanged(Me, New STAMPA_PRENOTAZIONI_SPIAGGIARowChangeEvent(CType(e.Row,STAMPA_PRENOTAZIONI_SPIAGGIARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.STAMPA_PRENOTAZIONI_SPIAGGIARowChangingEvent) Is Nothing) Then
                RaiseEvent STAMPA_PRENOTAZIONI_SPIAGGIARowChanging(Me, New STAMPA_PRENOTAZIONI_SPIAGGIARowChangeEvent(CType(e.Row,STAMPA_PRENOTAZIONI_SPIAGGIARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.STAMPA_PRENOTAZIONI_SPIAGGIARowDeletedEvent) Is Nothing) Then
                RaiseEvent STAMPA_PRENOTAZIONI_SPIAGGIARowDeleted(Me, New STAMPA_PRENOTAZIONI_SPIAGGIARowChangeEvent(CType(e.Row,STAMPA_PRENOTAZIONI_SPIAGGIARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.STAMPA_PRENOTAZIONI_SPIAGGIARowDeletingEvent) Is Nothing) Then
                RaiseEvent STAMPA_PRENOTAZIONI_SPIAGGIARowDeleting(Me, New STAMPA_PRENOTAZIONI_SPIAGGIARowChangeEvent(CType(e.Row,STAMPA_PRENOTAZIONI_SPIAGGIARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSTAMPA_PRENOTAZIONI_SPIAGGIARow(ByVal row As STAMPA_PRENOTAZIONI_SPIAGGIARow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As SETDATI = New SETDATI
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
            attribute2.FixedValue = "STAMPA_PRENOTAZIONI_SPIAGGIADataTable"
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class RPT_DOC_EMESSIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private _column_Documento_ As Global.System.Data.DataColumn
        
        Private _column_Del__data_pc__ As Global.System.Data.DataColumn
        
        Private columnImporto As Global.System.Data.DataColumn
        
        Private _column_N__D_d_t__ As Global.System.Data.DataColumn
        
        Private _column_Del_ As Global.System.Data.DataColumn
        
        Private _column_Fattura_N__ As Global.System.Data.DataColumn
        
        Private _column_Del__ As Global.System.Data.DataColumn
        
    End Class
    
End Class
