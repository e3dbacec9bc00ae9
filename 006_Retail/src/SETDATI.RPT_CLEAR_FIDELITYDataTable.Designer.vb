Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_CLEAR_FIDELITYDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnCODFIDELITY As Global.System.Data.DataColumn
        
        Private _column_CODICE_PRODOTTO_ As Global.System.Data.DataColumn
        
        Private _column_DESCRIZIONE_ As Global.System.Data.DataColumn
        
        Private _column_U_M__VENDITA_ As Global.System.Data.DataColumn
        
        Private columnQTAVENDUTA As Global.System.Data.DataColumn
        
        Private _column_PREZZO_IVATO_ As Global.System.Data.DataColumn
        
        Private _column_PREZZO_NETTO_ As Global.System.Data.DataColumn
        
        Private _column_PREZZO_QUANTITA_ As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RPT_CLEAR_FIDELITY"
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
        Public ReadOnly Property CODFIDELITYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODFIDELITY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property __CODICE_PRODOTTO_Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_CODICE_PRODOTTO_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property __DESCRIZIONE_Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_DESCRIZIONE_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property __U_M__VENDITA_Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_U_M__VENDITA_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTAVENDUTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTAVENDUTA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property __PREZZO_IVATO_Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_PREZZO_IVATO_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property __PREZZO_NETTO_Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_PREZZO_NETTO_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property __PREZZO_QUANTITA_Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_PREZZO_QUANTITA_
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As RPT_CLEAR_FIDELITYRow
            Get
                Return CType(Me.Rows(index),RPT_CLEAR_FIDELITYRow)
            End Get
        End Property
        
        Public Event RPT_CLEAR_FIDELITYRowChanging As RPT_CLEAR_FIDELITYRowChangeEventHandler
        
        Public Event RPT_CLEAR_FIDELITYRowChanged As RPT_CLEAR_FIDELITYRowChangeEventHandler
        
        Public Event RPT_CLEAR_FIDELITYRowDeleting As RPT_CLEAR_FIDELITYRowChangeEventHandler
        
        Public Event RPT_CLEAR_FIDELITYRowDeleted As RPT_CLEAR_FIDELITYRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddRPT_CLEAR_FIDELITYRow(ByVal row As RPT_CLEAR_FIDELITYRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddRPT_CLEAR_FIDELITYRow( _
                    ByVal CODFIDELITY As String,  _
                    ByVal CODICE_PRODOTTO As String,  _
                    ByVal DESCRIZIONE As String,  _
                    ByVal __U_M__VENDITA_ As String,  _
                    ByVal QTAVENDUTA As String,  _
                    ByVal PREZZO_IVATO As String,  _
                    ByVal PREZZO_NETTO As String,  _
                    ByVal PREZZO_QUANTITA As String) As RPT_CLEAR_FIDELITYRow
            Dim rowRPT_CLEAR_FIDELITYRow As RPT_CLEAR_FIDELITYRow = CType(Me.NewRow,RPT_CLEAR_FIDELITYRow)
            Dim columnValuesArray() As Object = New Object() {CODFIDELITY, CODICE_PRODOTTO, DESCRIZIONE, __U_M__VENDITA_, QTAVENDUTA, PREZZO_IVATO, PREZZO_NETTO, PREZZO_QUANTITA}
            rowRPT_CLEAR_FIDELITYRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRPT_CLEAR_FIDELITYRow)
            Return rowRPT_CLEAR_FIDELITYRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RPT_CLEAR_FIDELITYDataTable = CType(MyBase.Clone,RPT_CLEAR_FIDELITYDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RPT_CLEAR_FIDELITYDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCODFIDELITY = MyBase.Columns("CODFIDELITY")
            Me._column_CODICE_PRODOTTO_ = MyBase.Columns("[CODICE PRODOTTO]")
            Me._column_DESCRIZIONE_ = MyBase.Columns("[DESCRIZIONE]")
            Me._column_U_M__VENDITA_ = MyBase.Columns("[U.M. VENDITA]")
            Me.columnQTAVENDUTA = MyBase.Columns("QTAVENDUTA")
            Me._column_PREZZO_IVATO_ = MyBase.Columns("[PREZZO IVATO]")
            Me._column_PREZZO_NETTO_ = MyBase.Columns("[PREZZO NETTO]")
            Me._column_PREZZO_QUANTITA_ = MyBase.Columns("[PREZZO QUANTITA]")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCODFIDELITY = New Global.System.Data.DataColumn("CODFIDELITY", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODFIDELITY)
            Me._column_CODICE_PRODOTTO_ = New Global.System.Data.DataColumn("[CODICE PRODOTTO]", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._column_CODICE_PRODOTTO_)
            Me._column_DESCRIZIONE_ = New Global.System.Data.DataColumn("[DESCRIZIONE]", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._column_DESCRIZIONE_)
            Me._column_U_M__VENDITA_ = New Global.System.Data.DataColumn("[U.M. VENDITA]", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me._column_U_M__VENDITA_.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_column_U_M__VENDITA_")
            Me._column_U_M__VENDITA_.ExtendedProperties.Add("Generator_UserColumnName", "[U.M. VENDITA]")
            MyBase.Columns.Add(Me._column_U_M__VENDITA_)
            Me.columnQTAVENDUTA = New Global.System.Data.DataColumn("QTAVENDUTA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTAVENDUTA)
            Me._column_PREZZO_IVATO_ = New Global.System.Data.DataColumn("[PREZZO IVATO]", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._column_PREZZO_IVATO_)
            Me._column_PREZZO_NETTO_ = New Global.System.Data.DataColumn("[PREZZO NETTO]", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._column_PREZZO_NETTO_)
            Me._column_PREZZO_QUANTITA_ = New Global.System.Data.DataColumn("[PREZZO QUANTITA]", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._column_PREZZO_QUANTITA_)
            Me.columnCODFIDELITY.Caption = "[CODICE PRODOTTO]"
            Me._column_CODICE_PRODOTTO_.Caption = "[CODICE FORNITORE]"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRPT_CLEAR_FIDELITYRow() As RPT_CLEAR_FIDELITYRow
            Return CType(Me.NewRow,RPT_CLEAR_FIDELITYRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RPT_CLEAR_FIDELITYRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RPT_CLEAR_FIDELITYRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent RPT_CLEAR_FIDELITYRowChanged(Me, New RPT_CLEAR_FIDELITYRowChangeEvent(CType(e.Row,RPT_CLEAR_FIDELITYRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent RPT_CLEAR_FIDELITYRowChanging(Me, New RPT_CLEAR_FIDELITYRowChangeEvent(CType(e.Row,RPT_CLEAR_FIDELITYRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent RPT_CLEAR_FIDELITYRowDeleted(Me, New RPT_CLEAR_FIDELITYRowChangeEvent(CType(e.Row,RPT_CLEAR_FIDELITYRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent RPT_CLEAR_FIDELITYRowDeleting(Me, New RPT_CLEAR_FIDELITYRowChangeEvent(CType(e.Row,RPT_CLEAR_FIDELITYRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveRPT_CLEAR_FIDELITYRow(ByVal row As RPT_CLEAR_FIDELITYRow)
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
            attribute2.FixedValue = "RPT_CLEAR_FIDELITYDataTable"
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
    Partial Public Class RPT_REPORTU88PATENTINO_FOR_ORDINIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnDEN1 As Global.System.Data.DataColumn
        
        Private columnKG1 As Global.System.Data.DataColumn
        
        Private columnIMP1 As Global.System.Data.DataColumn
        
        Private columnDEN2 As Global.System.Data.DataColumn
        
        Private columnKG2 As Global.System.Data.DataColumn
        
        Private columnIMP2 As Global.System.Data.DataColumn
        
        Private columnDEN3 As Global.System.Data.DataColumn
        
        Private columnKG3 As Global.System.Data.DataColumn
        
        Private columnIMP3 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RPT_REPORTU88PATENTINO_FOR_ORDINI"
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
        Public ReadOnly Property DEN1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDEN1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property KG1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnKG1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IMP1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMP1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DEN2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDEN2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property KG2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnKG2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IMP2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMP2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DEN3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDEN3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property KG3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnKG3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IMP3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMP3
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As RPT_REPORTU88PATENTINO_FOR_ORDINIRow
            Get
                Return CType(Me.Rows(index),RPT_REPORTU88PATENTINO_FOR_ORDINIRow)
            End Get
        End Property
        
        Public Event RPT_REPORTU88PATENTINO_FOR_ORDINIRowChanging As RPT_REPORTU88PATENTINO_FOR_ORDINIRowChangeEventHandler
        
        Public Event RPT_REPORTU88PATENTINO_FOR_ORDINIRowChanged As RPT_REPORTU88PATENTINO_FOR_ORDINIRowChangeEventHandler
        
        Public Event RPT_REPORTU88PATENTINO_FOR_ORDINIRowDeleting As RPT_REPORTU88PATENTINO_FOR_ORDINIRowChangeEventHandler
        
        Public Event RPT_REPORTU88PATENTINO_FOR_ORDINIRowDeleted As RPT_REPORTU88PATENTINO_FOR_ORDINIRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddRPT_REPORTU88PATENTINO_FOR_ORDINIRow(ByVal row As RPT_REPORTU88PATENTINO_FOR_ORDINIRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddRPT_REPORTU88PATENTINO_FOR_ORDINIRow( _
                    ByVal DEN1 As String,  _
                    ByVal KG1 As String,  _
                    ByVal IMP1 As String,  _
                    ByVal DEN2 As String,  _
                    ByVal KG2 As String,  _
                    ByVal IMP2 As String,  _
                    ByVal DEN3 As String,  _
                    ByVal KG3 As String,  _
                    ByVal IMP3 As String) As RPT_REPORTU88PATENTINO_FOR_ORDINIRow
            Dim rowRPT_REPORTU88PATENTINO_FOR_ORDINIRow As RPT_REPORTU88PATENTINO_FOR_ORDINIRow = CType(Me.NewRow,RPT_REPORTU88PATENTINO_FOR_ORDINIRow)
            Dim columnValuesArray() As Object = New Object() {DEN1, KG1, IMP1, DEN2, KG2, IMP2, DEN3, KG3, IMP3}
            rowRPT_REPORTU88PATENTINO_FOR_ORDINIRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRPT_REPORTU88PATENTINO_FOR_ORDINIRow)
            Return rowRPT_REPORTU88PATENTINO_FOR_ORDINIRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RPT_REPORTU88PATENTINO_FOR_ORDINIDataTable = CType(MyBase.Clone,RPT_REPORTU88PATENTINO_FOR_ORDINIDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RPT_REPORTU88PATENTINO_FOR_ORDINIDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnDEN1 = MyBase.Columns("DEN1")
            Me.columnKG1 = MyBase.Columns("KG1")
            Me.columnIMP1 = MyBase.Columns("IMP1")
            Me.columnDEN2 = MyBase.Columns("DEN2")
            Me.columnKG2 = MyBase.Columns("KG2")
            Me.columnIMP2 = MyBase.Columns("IMP2")
            Me.columnDEN3 = MyBase.Columns("DEN3")
            Me.columnKG3 = MyBase.Columns("KG3")
            Me.columnIMP3 = MyBase.Columns("IMP3")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnDEN1 = New Global.System.Data.DataColumn("DEN1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDEN1)
            Me.columnKG1 = New Global.System.Data.DataColumn("KG1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKG1)
            Me.columnIMP1 = New Global.System.Data.DataColumn("IMP1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMP1)
            Me.columnDEN2 = New Global.System.Data.DataColumn("DEN2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDEN2)
            Me.columnKG2 = New Global.System.Data.DataColumn("KG2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKG2)
            Me.columnIMP2 = New Global.System.Data.DataColumn("IMP2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMP2)
            Me.columnDEN3 = New Global.System.Data.DataColumn("DEN3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDEN3)
            Me.columnKG3 = New Global.System.Data.DataColumn("KG3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKG3)
            Me.columnIMP3 = New Global.System.Data.DataColumn("IMP3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMP3)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRPT_REPORTU88PATENTINO_FOR_ORDINIRow() As RPT_REPORTU88PATENTINO_FOR_ORDINIRow
            Return CType(Me.NewRow,RPT_REPORTU88PATENTINO_FOR_ORDINIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RPT_REPORTU88PATENTINO_FOR_ORDINIRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RPT_REPORTU88PATENTINO_FOR_ORDINIRow)
        End Function
        
    End Class
    
End Class
