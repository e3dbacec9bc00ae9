Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_READ_ATTESTATO_VENDITA_SEMPLIFICATODataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_READ_ATTESTATO_VENDITA_SEMPLIFICATO"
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
        Public ReadOnly Property UNITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUNITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PREZZOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREZZO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QUANTITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQUANTITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTRIGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTRIGO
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow
            Get
                Return CType(Me.Rows(index),SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow(ByVal row As SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow(ByVal DESCRIZIONE As String, ByVal UNITA As String, ByVal PREZZO As Double, ByVal QUANTITA As Double, ByVal TOTRIGO As Double) As SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow
            Dim rowSP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow As SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow = CType(Me.NewRow,SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow)
            Dim columnValuesArray() As Object = New Object() {DESCRIZIONE, UNITA, PREZZO, QUANTITA, TOTRIGO}
            rowSP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow)
            Return rowSP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_READ_ATTESTATO_VENDITA_SEMPLIFICATODataTable = CType(MyBase.Clone,SP_READ_ATTESTATO_VENDITA_SEMPLIFICATODataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_READ_ATTESTATO_VENDITA_SEMPLIFICATODataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnDESCRIZIONE = MyBase.Columns("DESCRIZIONE")
            Me.columnUNITA = MyBase.Columns("UNITA")
            Me.columnPREZZO = MyBase.Columns("PREZZO")
            Me.columnQUANTITA = MyBase.Columns("QUANTITA")
            Me.columnTOTRIGO = MyBase.Columns("TOTRIGO")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnDESCRIZIONE = New Global.System.Data.DataColumn("DESCRIZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIZIONE)
            Me.columnUNITA = New Global.System.Data.DataColumn("UNITA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUNITA)
            Me.columnPREZZO = New Global.System.Data.DataColumn("PREZZO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREZZO)
            Me.columnQUANTITA = New Global.System.Data.DataColumn("QUANTITA", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQUANTITA)
            Me.columnTOTRIGO = New Global.System.Data.DataColumn("TOTRIGO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTRIGO)
            Me.columnDESCRIZIONE.MaxLength = 200
            Me.columnUNITA.MaxLength = 5
            Me.columnPREZZO.AllowDBNull = false
            Me.columnQUANTITA.ReadOnly = true
            Me.columnTOTRIGO.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow() As SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow
            Return CType(Me.NewRow,SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORowChangedEvent) Is Nothing) Then
                RaiseEvent SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORowChanged(Me, New SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORowChangeEvent(CType(e.Row,SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORowChangingEvent) Is Nothing) Then
                RaiseEvent SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORowChanging(Me, New SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORowChangeEvent(CType(e.Row,SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORowDeleted(Me, New SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORowChangeEvent(CType(e.Row,SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORowDeleting(Me, New SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORowChangeEvent(CType(e.Row,SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow(ByVal row As SP_READ_ATTESTATO_VENDITA_SEMPLIFICATORow)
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
            attribute2.FixedValue = "SP_READ_ATTESTATO_VENDITA_SEMPLIFICATODataTable"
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
    Partial Public Class SP_READ_MOVIMENTI_GIACENZEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnTIPOOPERAZIONE As Global.System.Data.DataColumn
        
        Private columnGIACENZAPRECEDENTE As Global.System.Data.DataColumn
        
        Private columnVARIAZIONE As Global.System.Data.DataColumn
        
        Private columnGIACENZA As Global.System.Data.DataColumn
        
        Private columnGIACENZASFUSOPRECEDENTE As Global.System.Data.DataColumn
        
        Private columnVARIAZIONESFUSO As Global.System.Data.DataColumn
        
        Private columnGIACENZASFUSO As Global.System.Data.DataColumn
        
        Private columnVALORERETTIFICA As Global.System.Data.DataColumn
        
        Private columnDATAOPERAZIONE As Global.System.Data.DataColumn
        
        Private columnDATARETTIFICA As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_READ_MOVIMENTI_GIACENZE"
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
        Public ReadOnly Property TIPOOPERAZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPOOPERAZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GIACENZAPRECEDENTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGIACENZAPRECEDENTE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VARIAZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVARIAZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GIACENZAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGIACENZA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GIACENZASFUSOPRECEDENTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGIACENZASFUSOPRECEDENTE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VARIAZIONESFUSOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVARIAZIONESFUSO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GIACENZASFUSOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGIACENZASFUSO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VALORERETTIFICAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVALORERETTIFICA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATAOPERAZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATAOPERAZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATARETTIFICAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATARETTIFICA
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_READ_MOVIMENTI_GIACENZERow
            Get
                Return CType(Me.Rows(index),SP_READ_MOVIMENTI_GIACENZERow)
            End Get
        End Property
        
        Public Event SP_READ_MOVIMENTI_GIACENZERowChanging As SP_READ_MOVIMENTI_GIACENZERowChangeEventHandler
        
        Public Event SP_READ_MOVIMENTI_GIACENZERowChanged As SP_READ_MOVIMENTI_GIACENZERowChangeEventHandler
        
        Public Event SP_READ_MOVIMENTI_GIACENZERowDeleting As SP_READ_MOVIMENTI_GIACENZERowChangeEventHandler
        
        Public Event SP_READ_MOVIMENTI_GIACENZERowDeleted As SP_READ_MOVIMENTI_GIACENZERowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_READ_MOVIMENTI_GIACENZERow(ByVal row As SP_READ_MOVIMENTI_GIACENZERow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_READ_MOVIMENTI_GIACENZERow(ByVal TIPOOPERAZIONE As String, ByVal GIACENZAPRECEDENTE As Double, ByVal VARIAZIONE As Double, ByVal GIACENZA As Double, ByVal GIACENZASFUSOPRECEDENTE As Double, ByVal VARIAZIONESFUSO As Double, ByVal GIACENZASFUSO As Double, ByVal VALORERETTIFICA As Double, ByVal DATAOPERAZIONE As Date, ByVal DATARETTIFICA As Date) As SP_READ_MOVIMENTI_GIACENZERow
            Dim rowSP_READ_MOVIMENTI_GIACENZERow As SP_READ_MOVIMENTI_GIACENZERow = CType(Me.NewRow,SP_READ_MOVIMENTI_GIACENZERow)
            Dim columnValuesArray() As Object = New Object() {TIPOOPERAZIONE, GIACENZAPRECEDENTE, VARIAZIONE, GIACENZA, GIACENZASFUSOPRECEDENTE, VARIAZIONESFUSO, GIACENZASFUSO, VALORERETTIFICA, DATAOPERAZIONE, DATARETTIFICA}
            rowSP_READ_MOVIMENTI_GIACENZERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_READ_MOVIMENTI_GIACENZERow)
            Return rowSP_READ_MOVIMENTI_GIACENZERow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_READ_MOVIMENTI_GIACENZEDataTable = CType(MyBase.Clone,SP_READ_MOVIMENTI_GIACENZEDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_READ_MOVIMENTI_GIACENZEDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnTIPOOPERAZIONE = MyBase.Columns("TIPOOPERAZIONE")
            Me.columnGIACENZAPRECEDENTE = MyBase.Columns("GIACENZAPRECEDENTE")
            Me.columnVARIAZIONE = MyBase.Columns("VARIAZIONE")
            Me.columnGIACENZA = MyBase.Columns("GIACENZA")
            Me.columnGIACENZASFUSOPRECEDENTE = MyBase.Columns("GIACENZASFUSOPRECEDENTE")
            Me.columnVARIAZIONESFUSO = MyBase.Columns("VARIAZIONESFUSO")
            Me.columnGIACENZASFUSO = MyBase.Columns("GIACENZASFUSO")
            Me.columnVALORERETTIFICA = MyBase.Columns("VALORERETTIFICA")
            Me.columnDATAOPERAZIONE = MyBase.Columns("DATAOPERAZIONE")
            Me.columnDATARETTIFICA = MyBase.Columns("DATARETTIFICA")
        End Sub
        
    End Class
    
End Class
