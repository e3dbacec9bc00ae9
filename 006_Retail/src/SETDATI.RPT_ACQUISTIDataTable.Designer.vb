Option Strict Off
Option Explicit On

Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet

    Partial Public Class RPT_REPORTU88PATENTINO_FOR_ORDINIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RPT_REPORTU88PATENTINO_FOR_ORDINIRowChangedEvent) Is Nothing) Then
                RaiseEvent RPT_REPORTU88PATENTINO_FOR_ORDINIRowChanged(Me, New RPT_REPORTU88PATENTINO_FOR_ORDINIRowChangeEvent(CType(e.Row, RPT_REPORTU88PATENTINO_FOR_ORDINIRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RPT_REPORTU88PATENTINO_FOR_ORDINIRowChangingEvent) Is Nothing) Then
                RaiseEvent RPT_REPORTU88PATENTINO_FOR_ORDINIRowChanging(Me, New RPT_REPORTU88PATENTINO_FOR_ORDINIRowChangeEvent(CType(e.Row, RPT_REPORTU88PATENTINO_FOR_ORDINIRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RPT_REPORTU88PATENTINO_FOR_ORDINIRowDeletedEvent) Is Nothing) Then
                RaiseEvent RPT_REPORTU88PATENTINO_FOR_ORDINIRowDeleted(Me, New RPT_REPORTU88PATENTINO_FOR_ORDINIRowChangeEvent(CType(e.Row, RPT_REPORTU88PATENTINO_FOR_ORDINIRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RPT_REPORTU88PATENTINO_FOR_ORDINIRowDeletingEvent) Is Nothing) Then
                RaiseEvent RPT_REPORTU88PATENTINO_FOR_ORDINIRowDeleting(Me, New RPT_REPORTU88PATENTINO_FOR_ORDINIRowChangeEvent(CType(e.Row, RPT_REPORTU88PATENTINO_FOR_ORDINIRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveRPT_REPORTU88PATENTINO_FOR_ORDINIRow(ByVal row As RPT_REPORTU88PATENTINO_FOR_ORDINIRow)
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As SETDATI = New SETDATI()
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
            attribute2.FixedValue = "RPT_REPORTU88PATENTINO_FOR_ORDINIDataTable"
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
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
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
    <Global.System.Serializable(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Public Class RPT_ACQUISTIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        Private columndata As Global.System.Data.DataColumn

        Private columnprodotto As Global.System.Data.DataColumn

        Private columnunita As Global.System.Data.DataColumn

        Private columnqta As Global.System.Data.DataColumn

        Private columntotale_riga As Global.System.Data.DataColumn

        Private columnn_ordine As Global.System.Data.DataColumn

        Private columnfornitore As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "RPT_ACQUISTI"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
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

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property dataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndata
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property prodottoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprodotto
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property unitaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnunita
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property qtaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnqta
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property totale_rigaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotale_riga
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property n_ordineColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnn_ordine
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property fornitoreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfornitore
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As RPT_ACQUISTIRow
            Get
                Return CType(Me.Rows(index), RPT_ACQUISTIRow)
            End Get
        End Property

        Public Event RPT_ACQUISTIRowChanging As RPT_ACQUISTIRowChangeEventHandler

        Public Event RPT_ACQUISTIRowChanged As RPT_ACQUISTIRowChangeEventHandler

        Public Event RPT_ACQUISTIRowDeleting As RPT_ACQUISTIRowChangeEventHandler

        Public Event RPT_ACQUISTIRowDeleted As RPT_ACQUISTIRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddRPT_ACQUISTIRow(ByVal row As RPT_ACQUISTIRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddRPT_ACQUISTIRow(ByVal data As String, ByVal prodotto As String, ByVal unita As String, ByVal qta As String, ByVal totale_riga As String, ByVal n_ordine As String, ByVal fornitore As String) As RPT_ACQUISTIRow
            Dim rowRPT_ACQUISTIRow As RPT_ACQUISTIRow = CType(Me.NewRow, RPT_ACQUISTIRow)
            Dim columnValuesArray() As Object = New Object() {data, prodotto, unita, qta, totale_riga, n_ordine, fornitore}
            rowRPT_ACQUISTIRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRPT_ACQUISTIRow)
            Return rowRPT_ACQUISTIRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RPT_ACQUISTIDataTable = CType(MyBase.Clone, RPT_ACQUISTIDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RPT_ACQUISTIDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columndata = MyBase.Columns("data")
            Me.columnprodotto = MyBase.Columns("prodotto")
            Me.columnunita = MyBase.Columns("unita")
            Me.columnqta = MyBase.Columns("qta")
            Me.columntotale_riga = MyBase.Columns("totale_riga")
            Me.columnn_ordine = MyBase.Columns("n_ordine")
            Me.columnfornitore = MyBase.Columns("fornitore")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columndata = New Global.System.Data.DataColumn("data", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata)
            Me.columnprodotto = New Global.System.Data.DataColumn("prodotto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprodotto)
            Me.columnunita = New Global.System.Data.DataColumn("unita", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnunita)
            Me.columnqta = New Global.System.Data.DataColumn("qta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnqta)
            Me.columntotale_riga = New Global.System.Data.DataColumn("totale_riga", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotale_riga)
            Me.columnn_ordine = New Global.System.Data.DataColumn("n_ordine", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnn_ordine)
            Me.columnfornitore = New Global.System.Data.DataColumn("fornitore", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfornitore)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewRPT_ACQUISTIRow() As RPT_ACQUISTIRow
            Return CType(Me.NewRow, RPT_ACQUISTIRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RPT_ACQUISTIRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RPT_ACQUISTIRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RPT_ACQUISTIRowChangedEvent) Is Nothing) Then
                RaiseEvent RPT_ACQUISTIRowChanged(Me, New RPT_ACQUISTIRowChangeEvent(CType(e.Row, RPT_ACQUISTIRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RPT_ACQUISTIRowChangingEvent) Is Nothing) Then
                RaiseEvent RPT_ACQUISTIRowChanging(Me, New RPT_ACQUISTIRowChangeEvent(CType(e.Row, RPT_ACQUISTIRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RPT_ACQUISTIRowDeletedEvent) Is Nothing) Then
                RaiseEvent RPT_ACQUISTIRowDeleted(Me, New RPT_ACQUISTIRowChangeEvent(CType(e.Row, RPT_ACQUISTIRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RPT_ACQUISTIRowDeletingEvent) Is Nothing) Then
                RaiseEvent RPT_ACQUISTIRowDeleting(Me, New RPT_ACQUISTIRowChangeEvent(CType(e.Row, RPT_ACQUISTIRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveRPT_ACQUISTIRow(ByVal row As RPT_ACQUISTIRow)
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As SETDATI = New SETDATI()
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
            attribute2.FixedValue = "RPT_ACQUISTIDataTable"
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
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Partial Public Class RPT_FATTURASEMPLIFICATARow
        Inherits Global.System.Data.DataRow

        Private tableRPT_FATTURASEMPLIFICATA As RPT_FATTURASEMPLIFICATADataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_FATTURASEMPLIFICATA = CType(Me.Table, RPT_FATTURASEMPLIFICATADataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CODICE() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_FATTURASEMPLIFICATA.CODICEColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODICE' nella tabella 'RPT_FATTURASEMPLIFICATA' è DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_FATTURASEMPLIFICATA.CODICEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DESCRIZIONE() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_FATTURASEMPLIFICATA.DESCRIZIONEColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'RPT_FATTURASEMPLIFICATA'" & _
                            " è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_FATTURASEMPLIFICATA.DESCRIZIONEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property QUANTITA() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_FATTURASEMPLIFICATA.QUANTITAColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QUANTITA' nella tabella 'RPT_FATTURASEMPLIFICATA' è DB" & _
                            "Null.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_FATTURASEMPLIFICATA.QUANTITAColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property UDM() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_FATTURASEMPLIFICATA.UDMColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UDM' nella tabella 'RPT_FATTURASEMPLIFICATA' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_FATTURASEMPLIFICATA.UDMColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property PREUNI() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_FATTURASEMPLIFICATA.PREUNIColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREUNI' nella tabella 'RPT_FATTURASEMPLIFICATA' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_FATTURASEMPLIFICATA.PREUNIColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property VARRIGO() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_FATTURASEMPLIFICATA.VARRIGOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'VARRIGO' nella tabella 'RPT_FATTURASEMPLIFICATA' è DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_FATTURASEMPLIFICATA.VARRIGOColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property TOTRIGO() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_FATTURASEMPLIFICATA.TOTRIGOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTRIGO' nella tabella 'RPT_FATTURASEMPLIFICATA' è DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_FATTURASEMPLIFICATA.TOTRIGOColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IVA() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_FATTURASEMPLIFICATA.IVAColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IVA' nella tabella 'RPT_FATTURASEMPLIFICATA' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_FATTURASEMPLIFICATA.IVAColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NOTE() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_FATTURASEMPLIFICATA.NOTEColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NOTE' nella tabella 'RPT_FATTURASEMPLIFICATA' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_FATTURASEMPLIFICATA.NOTEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCODICENull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURASEMPLIFICATA.CODICEColumn)
        End Function

    End Class

End Class
