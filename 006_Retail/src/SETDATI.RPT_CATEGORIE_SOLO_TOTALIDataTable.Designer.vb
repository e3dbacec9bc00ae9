Option Strict Off
Option Explicit On

Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRow(ByVal codicefornitore As String, ByVal descrizione As String, ByVal QtaRichiesta As String, ByVal QtaArrivata As String, ByVal cliente As String) As RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRow
            Dim rowRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRow As RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRow = CType(Me.NewRow,RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRow)
            Dim columnValuesArray() As Object = New Object() {codicefornitore, descrizione, QtaRichiesta, QtaArrivata, cliente}
            rowRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRow)
            Return rowRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLDataTable = CType(MyBase.Clone,RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columncodicefornitore = MyBase.Columns("codicefornitore")
            Me.columndescrizione = MyBase.Columns("descrizione")
            Me.columnQtaRichiesta = MyBase.Columns("QtaRichiesta")
            Me.columnQtaArrivata = MyBase.Columns("QtaArrivata")
            Me.columncliente = MyBase.Columns("cliente")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columncodicefornitore = New Global.System.Data.DataColumn("codicefornitore", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncodicefornitore)
            Me.columndescrizione = New Global.System.Data.DataColumn("descrizione", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescrizione)
            Me.columnQtaRichiesta = New Global.System.Data.DataColumn("QtaRichiesta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQtaRichiesta)
            Me.columnQtaArrivata = New Global.System.Data.DataColumn("QtaArrivata", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQtaArrivata)
            Me.columncliente = New Global.System.Data.DataColumn("cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncliente)
            Me.columncodicefornitore.Caption = "OPERATORE"
            Me.columndescrizione.Caption = "DATA"
            Me.columnQtaRichiesta.Caption = "DESCRIZIONE"
            Me.columnQtaArrivata.Caption = "QTA"
            Me.columncliente.Caption = "PREZZOUNITARIO"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRow() As RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRow
            Return CType(Me.NewRow,RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRowChangedEvent) Is Nothing) Then
                RaiseEvent RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRowChanged(Me, New RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRowChangeEvent(CType(e.Row,RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRowChangingEvent) Is Nothing) Then
                RaiseEvent RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRowChanging(Me, New RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRowChangeEvent(CType(e.Row,RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRowDeletedEvent) Is Nothing) Then
                RaiseEvent RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRowDeleted(Me, New RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRowChangeEvent(CType(e.Row,RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRowDeletingEvent) Is Nothing) Then
                RaiseEvent RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRowDeleting(Me, New RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRowChangeEvent(CType(e.Row,RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRow(ByVal row As RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRow)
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
            attribute2.FixedValue = "RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLDataTable"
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
    Public Class RPT_CATEGORIE_SOLO_TOTALIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columncategoria As Global.System.Data.DataColumn
        
        Private columnvalore As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RPT_CATEGORIE_SOLO_TOTALI"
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
        Public ReadOnly Property categoriaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncategoria
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property valoreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalore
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As RPT_CATEGORIE_SOLO_TOTALIRow
            Get
                Return CType(Me.Rows(index),RPT_CATEGORIE_SOLO_TOTALIRow)
            End Get
        End Property
        
        Public Event RPT_CATEGORIE_SOLO_TOTALIRowChanging As RPT_CATEGORIE_SOLO_TOTALIRowChangeEventHandler
        
        Public Event RPT_CATEGORIE_SOLO_TOTALIRowChanged As RPT_CATEGORIE_SOLO_TOTALIRowChangeEventHandler
        
        Public Event RPT_CATEGORIE_SOLO_TOTALIRowDeleting As RPT_CATEGORIE_SOLO_TOTALIRowChangeEventHandler
        
        Public Event RPT_CATEGORIE_SOLO_TOTALIRowDeleted As RPT_CATEGORIE_SOLO_TOTALIRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddRPT_CATEGORIE_SOLO_TOTALIRow(ByVal row As RPT_CATEGORIE_SOLO_TOTALIRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddRPT_CATEGORIE_SOLO_TOTALIRow(ByVal categoria As String, ByVal valore As String) As RPT_CATEGORIE_SOLO_TOTALIRow
            Dim rowRPT_CATEGORIE_SOLO_TOTALIRow As RPT_CATEGORIE_SOLO_TOTALIRow = CType(Me.NewRow,RPT_CATEGORIE_SOLO_TOTALIRow)
            Dim columnValuesArray() As Object = New Object() {categoria, valore}
            rowRPT_CATEGORIE_SOLO_TOTALIRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRPT_CATEGORIE_SOLO_TOTALIRow)
            Return rowRPT_CATEGORIE_SOLO_TOTALIRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RPT_CATEGORIE_SOLO_TOTALIDataTable = CType(MyBase.Clone,RPT_CATEGORIE_SOLO_TOTALIDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RPT_CATEGORIE_SOLO_TOTALIDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columncategoria = MyBase.Columns("categoria")
            Me.columnvalore = MyBase.Columns("valore")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columncategoria = New Global.System.Data.DataColumn("categoria", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncategoria)
            Me.columnvalore = New Global.System.Data.DataColumn("valore", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalore)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRPT_CATEGORIE_SOLO_TOTALIRow() As RPT_CATEGORIE_SOLO_TOTALIRow
            Return CType(Me.NewRow,RPT_CATEGORIE_SOLO_TOTALIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RPT_CATEGORIE_SOLO_TOTALIRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RPT_CATEGORIE_SOLO_TOTALIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RPT_CATEGORIE_SOLO_TOTALIRowChangedEvent) Is Nothing) Then
                RaiseEvent RPT_CATEGORIE_SOLO_TOTALIRowChanged(Me, New RPT_CATEGORIE_SOLO_TOTALIRowChangeEvent(CType(e.Row,RPT_CATEGORIE_SOLO_TOTALIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RPT_CATEGORIE_SOLO_TOTALIRowChangingEvent) Is Nothing) Then
                RaiseEvent RPT_CATEGORIE_SOLO_TOTALIRowChanging(Me, New RPT_CATEGORIE_SOLO_TOTALIRowChangeEvent(CType(e.Row,RPT_CATEGORIE_SOLO_TOTALIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RPT_CATEGORIE_SOLO_TOTALIRowDeletedEvent) Is Nothing) Then
                RaiseEvent RPT_CATEGORIE_SOLO_TOTALIRowDeleted(Me, New RPT_CATEGORIE_SOLO_TOTALIRowChangeEvent(CType(e.Row,RPT_CATEGORIE_SOLO_TOTALIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RPT_CATEGORIE_SOLO_TOTALIRowDeletingEvent) Is Nothing) Then
                RaiseEvent RPT_CATEGORIE_SOLO_TOTALIRowDeleting(Me, New RPT_CATEGORIE_SOLO_TOTALIRowChangeEvent(CType(e.Row,RPT_CATEGORIE_SOLO_TOTALIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveRPT_CATEGORIE_SOLO_TOTALIRow(ByVal row As RPT_CATEGORIE_SOLO_TOTALIRow)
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
            attribute2.FixedValue = "RPT_CATEGORIE_SOLO_TOTALIDataTable"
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
    Partial Public Class RPT_REPORTVALORIBOLLATIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnDESCRIZIONE As Global.System.Data.DataColumn
        
        Private columnCODARTFOR As Global.System.Data.DataColumn
        
        Private columnQUANTITA As Global.System.Data.DataColumn
        
        Private columnPREZZOVENDITA As Global.System.Data.DataColumn
        
        Private columnTOTRIGA As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RPT_REPORTVALORIBOLLATI"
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
        Public ReadOnly Property CODARTFORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODARTFOR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QUANTITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQUANTITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PREZZOVENDITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREZZOVENDITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTRIGAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTRIGA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
    End Class
    
End Class
