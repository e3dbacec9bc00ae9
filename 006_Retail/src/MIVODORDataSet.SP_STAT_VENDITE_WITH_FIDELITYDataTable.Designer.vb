Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATEDataTable
        Inherits Global.System.Data.DataTable
        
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
            attribute2.FixedValue = "SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATEDataTable"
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
    Partial Public Class SP_STAT_VENDITE_WITH_FIDELITYDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnCODFIDELITY As Global.System.Data.DataColumn
        
        Private columnCODICE_PRODOTTO As Global.System.Data.DataColumn
        
        Private columnDESCRIZIONE As Global.System.Data.DataColumn
        
        Private columnU_M__VENDITA As Global.System.Data.DataColumn
        
        Private columnQTAVENDUTA As Global.System.Data.DataColumn
        
        Private columnPREZZO_IVATO As Global.System.Data.DataColumn
        
        Private columnPREZZO_NETTO As Global.System.Data.DataColumn
        
        Private columnPREZZO_QUANTITA As Global.System.Data.DataColumn
        
        Private columnDATA As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_STAT_VENDITE_WITH_FIDELITY"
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
        Public ReadOnly Property CODICE_PRODOTTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODICE_PRODOTTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DESCRIZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property U_M__VENDITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnU_M__VENDITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTAVENDUTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTAVENDUTA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PREZZO_IVATOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREZZO_IVATO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PREZZO_NETTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREZZO_NETTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PREZZO_QUANTITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREZZO_QUANTITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATA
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_STAT_VENDITE_WITH_FIDELITYRow
            Get
                Return CType(Me.Rows(index),SP_STAT_VENDITE_WITH_FIDELITYRow)
            End Get
        End Property
        
        Public Event SP_STAT_VENDITE_WITH_FIDELITYRowChanging As SP_STAT_VENDITE_WITH_FIDELITYRowChangeEventHandler
        
        Public Event SP_STAT_VENDITE_WITH_FIDELITYRowChanged As SP_STAT_VENDITE_WITH_FIDELITYRowChangeEventHandler
        
        Public Event SP_STAT_VENDITE_WITH_FIDELITYRowDeleting As SP_STAT_VENDITE_WITH_FIDELITYRowChangeEventHandler
        
        Public Event SP_STAT_VENDITE_WITH_FIDELITYRowDeleted As SP_STAT_VENDITE_WITH_FIDELITYRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_STAT_VENDITE_WITH_FIDELITYRow(ByVal row As SP_STAT_VENDITE_WITH_FIDELITYRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_STAT_VENDITE_WITH_FIDELITYRow(ByVal CODFIDELITY As String, ByVal CODICE_PRODOTTO As String, ByVal DESCRIZIONE As String, ByVal U_M__VENDITA As String, ByVal QTAVENDUTA As Double, ByVal PREZZO_IVATO As Double, ByVal PREZZO_NETTO As Double, ByVal PREZZO_QUANTITA As Double, ByVal DATA As Date) As SP_STAT_VENDITE_WITH_FIDELITYRow
            Dim rowSP_STAT_VENDITE_WITH_FIDELITYRow As SP_STAT_VENDITE_WITH_FIDELITYRow = CType(Me.NewRow,SP_STAT_VENDITE_WITH_FIDELITYRow)
            Dim columnValuesArray() As Object = New Object() {CODFIDELITY, CODICE_PRODOTTO, DESCRIZIONE, U_M__VENDITA, QTAVENDUTA, PREZZO_IVATO, PREZZO_NETTO, PREZZO_QUANTITA, DATA}
            rowSP_STAT_VENDITE_WITH_FIDELITYRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_STAT_VENDITE_WITH_FIDELITYRow)
            Return rowSP_STAT_VENDITE_WITH_FIDELITYRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_STAT_VENDITE_WITH_FIDELITYDataTable = CType(MyBase.Clone,SP_STAT_VENDITE_WITH_FIDELITYDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_STAT_VENDITE_WITH_FIDELITYDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCODFIDELITY = MyBase.Columns("CODFIDELITY")
            Me.columnCODICE_PRODOTTO = MyBase.Columns("CODICE PRODOTTO")
            Me.columnDESCRIZIONE = MyBase.Columns("DESCRIZIONE")
            Me.columnU_M__VENDITA = MyBase.Columns("U_M_ VENDITA")
            Me.columnQTAVENDUTA = MyBase.Columns("QTAVENDUTA")
            Me.columnPREZZO_IVATO = MyBase.Columns("PREZZO IVATO")
            Me.columnPREZZO_NETTO = MyBase.Columns("PREZZO NETTO")
            Me.columnPREZZO_QUANTITA = MyBase.Columns("PREZZO QUANTITA")
            Me.columnDATA = MyBase.Columns("DATA")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCODFIDELITY = New Global.System.Data.DataColumn("CODFIDELITY", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODFIDELITY)
            Me.columnCODICE_PRODOTTO = New Global.System.Data.DataColumn("CODICE PRODOTTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODICE_PRODOTTO)
            Me.columnDESCRIZIONE = New Global.System.Data.DataColumn("DESCRIZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIZIONE)
            Me.columnU_M__VENDITA = New Global.System.Data.DataColumn("U_M_ VENDITA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnU_M__VENDITA)
            Me.columnQTAVENDUTA = New Global.System.Data.DataColumn("QTAVENDUTA", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTAVENDUTA)
            Me.columnPREZZO_IVATO = New Global.System.Data.DataColumn("PREZZO IVATO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREZZO_IVATO)
            Me.columnPREZZO_NETTO = New Global.System.Data.DataColumn("PREZZO NETTO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREZZO_NETTO)
            Me.columnPREZZO_QUANTITA = New Global.System.Data.DataColumn("PREZZO QUANTITA", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREZZO_QUANTITA)
            Me.columnDATA = New Global.System.Data.DataColumn("DATA", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATA)
            Me.columnCODFIDELITY.ReadOnly = true
            Me.columnCODFIDELITY.MaxLength = 16
            Me.columnCODICE_PRODOTTO.ReadOnly = true
            Me.columnCODICE_PRODOTTO.MaxLength = 16
            Me.columnDESCRIZIONE.ReadOnly = true
            Me.columnDESCRIZIONE.MaxLength = 200
            Me.columnU_M__VENDITA.ReadOnly = true
            Me.columnU_M__VENDITA.Caption = "U.M. VENDITA"
            Me.columnU_M__VENDITA.MaxLength = 5
            Me.columnQTAVENDUTA.ReadOnly = true
            Me.columnPREZZO_IVATO.ReadOnly = true
            Me.columnPREZZO_NETTO.ReadOnly = true
            Me.columnPREZZO_QUANTITA.ReadOnly = true
            Me.columnDATA.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_STAT_VENDITE_WITH_FIDELITYRow() As SP_STAT_VENDITE_WITH_FIDELITYRow
            Return CType(Me.NewRow,SP_STAT_VENDITE_WITH_FIDELITYRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_STAT_VENDITE_WITH_FIDELITYRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_STAT_VENDITE_WITH_FIDELITYRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_STAT_VENDITE_WITH_FIDELITYRowChangedEvent) Is Nothing) Then
                RaiseEvent SP_STAT_VENDITE_WITH_FIDELITYRowChanged(Me, New SP_STAT_VENDITE_WITH_FIDELITYRowChangeEvent(CType(e.Row,SP_STAT_VENDITE_WITH_FIDELITYRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_STAT_VENDITE_WITH_FIDELITYRowChangingEvent) Is Nothing) Then
                RaiseEvent SP_STAT_VENDITE_WITH_FIDELITYRowChanging(Me, New SP_STAT_VENDITE_WITH_FIDELITYRowChangeEvent(CType(e.Row,SP_STAT_VENDITE_WITH_FIDELITYRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_STAT_VENDITE_WITH_FIDELITYRowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_STAT_VENDITE_WITH_FIDELITYRowDeleted(Me, New SP_STAT_VENDITE_WITH_FIDELITYRowChangeEvent(CType(e.Row,SP_STAT_VENDITE_WITH_FIDELITYRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_STAT_VENDITE_WITH_FIDELITYRowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_STAT_VENDITE_WITH_FIDELITYRowDeleting(Me, New SP_STAT_VENDITE_WITH_FIDELITYRowChangeEvent(CType(e.Row,SP_STAT_VENDITE_WITH_FIDELITYRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_STAT_VENDITE_WITH_FIDELITYRow(ByVal row As SP_STAT_VENDITE_WITH_FIDELITYRow)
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
            attribute2.FixedValue = "SP_STAT_VENDITE_WITH_FIDELITYDataTable"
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
    Partial Public Class SP_STAT_FIDELITY_BY_CLIENTEDataTable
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_STAT_FIDELITY_BY_CLIENTE"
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_STAT_FIDELITY_BY_CLIENTERow
            Get
                Return CType(Me.Rows(index),SP_STAT_FIDELITY_BY_CLIENTERow)
            End Get
        End Property
        
    End Class
    
End Class
