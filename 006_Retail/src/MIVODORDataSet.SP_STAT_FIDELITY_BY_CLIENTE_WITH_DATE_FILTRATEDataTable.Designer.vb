Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow( _
                    ByVal denominazione As String,  _
                    ByVal valore As Decimal,  _
                    ByVal unita As String,  _
                    ByVal tipo As String,  _
                    ByVal barcode As String,  _
                    ByVal sommaBonusAutomatica As Double,  _
                    ByVal CODOPERATORE As String,  _
                    ByVal CODPOSTAZIONE As String) As SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow
            Dim rowSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow As SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow = CType(Me.NewRow,SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow)
            Dim columnValuesArray() As Object = New Object() {denominazione, valore, unita, tipo, barcode, sommaBonusAutomatica, CODOPERATORE, CODPOSTAZIONE}
            rowSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow)
            Return rowSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATEDataTable = CType(MyBase.Clone,SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATEDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATEDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columndenominazione = MyBase.Columns("denominazione")
            Me.columnvalore = MyBase.Columns("valore")
            Me.columnunita = MyBase.Columns("unita")
            Me.columntipo = MyBase.Columns("tipo")
            Me.columnbarcode = MyBase.Columns("barcode")
            Me.columnsommaBonusAutomatica = MyBase.Columns("sommaBonusAutomatica")
            Me.columnCODOPERATORE = MyBase.Columns("CODOPERATORE")
            Me.columnCODPOSTAZIONE = MyBase.Columns("CODPOSTAZIONE")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columndenominazione = New Global.System.Data.DataColumn("denominazione", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndenominazione)
            Me.columnvalore = New Global.System.Data.DataColumn("valore", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalore)
            Me.columnunita = New Global.System.Data.DataColumn("unita", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnunita)
            Me.columntipo = New Global.System.Data.DataColumn("tipo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntipo)
            Me.columnbarcode = New Global.System.Data.DataColumn("barcode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbarcode)
            Me.columnsommaBonusAutomatica = New Global.System.Data.DataColumn("sommaBonusAutomatica", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsommaBonusAutomatica)
            Me.columnCODOPERATORE = New Global.System.Data.DataColumn("CODOPERATORE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODOPERATORE)
            Me.columnCODPOSTAZIONE = New Global.System.Data.DataColumn("CODPOSTAZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODPOSTAZIONE)
            Me.columndenominazione.MaxLength = 100
            Me.columnunita.MaxLength = 50
            Me.columntipo.MaxLength = 50
            Me.columnbarcode.MaxLength = 50
            Me.columnCODOPERATORE.MaxLength = 16
            Me.columnCODPOSTAZIONE.MaxLength = 16
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow() As SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow
            Return CType(Me.NewRow,SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERowChanged(Me, New SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERowChangeEvent(CType(e.Row,SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERowChanging(Me, New SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERowChangeEvent(CType(e.Row,SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERowDeleted(Me, New SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERowChangeEvent(CType(e.Row,SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERowDeleting(Me, New SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERowChangeEvent(CType(e.Row,SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow(ByVal row As SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATERow)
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
            attribute2.FixedValue = "SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATEDataTable"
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
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_READ_ORDINERow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_READ_ORDINE As SP_READ_ORDINEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_READ_ORDINE = CType(Me.Table,SP_READ_ORDINEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODARTFOR() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINE.CODARTFORColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODARTFOR' nella tabella 'SP_READ_ORDINE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINE.CODARTFORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINE.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'SP_READ_ORDINE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINE.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTA() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINE.QTAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTA' nella tabella 'SP_READ_ORDINE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINE.QTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UDM() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINE.UDMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UDM' nella tabella 'SP_READ_ORDINE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINE.UDMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRZUNITARIO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINE.PRZUNITARIOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PRZUNITARIO' nella tabella 'SP_READ_ORDINE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINE.PRZUNITARIOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTRIGA() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINE.TOTRIGAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTRIGA' nella tabella 'SP_READ_ORDINE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINE.TOTRIGAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PERCENTUALEIVA() As Byte
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINE.PERCENTUALEIVAColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PERCENTUALEIVA' nella tabella 'SP_READ_ORDINE' è DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINE.PERCENTUALEIVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODARTFORNull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINE.CODARTFORColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODARTFORNull()
            Me(Me.tableSP_READ_ORDINE.CODARTFORColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINE.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableSP_READ_ORDINE.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINE.QTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTANull()
            Me(Me.tableSP_READ_ORDINE.QTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUDMNull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINE.UDMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUDMNull()
            Me(Me.tableSP_READ_ORDINE.UDMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRZUNITARIONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINE.PRZUNITARIOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRZUNITARIONull()
            Me(Me.tableSP_READ_ORDINE.PRZUNITARIOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTRIGANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINE.TOTRIGAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTRIGANull()
            Me(Me.tableSP_READ_ORDINE.TOTRIGAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPERCENTUALEIVANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINE.PERCENTUALEIVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPERCENTUALEIVANull()
            Me(Me.tableSP_READ_ORDINE.PERCENTUALEIVAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_GET_CARTA_VALORI_EMESSARow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_GET_CARTA_VALORI_EMESSA As SP_GET_CARTA_VALORI_EMESSADataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_GET_CARTA_VALORI_EMESSA = CType(Me.Table,SP_GET_CARTA_VALORI_EMESSADataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QUANTITA() As Double
            Get
                Return CType(Me(Me.tableSP_GET_CARTA_VALORI_EMESSA.QUANTITAColumn),Double)
            End Get
            Set
                Me(Me.tableSP_GET_CARTA_VALORI_EMESSA.QUANTITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Return CType(Me(Me.tableSP_GET_CARTA_VALORI_EMESSA.DESCRIZIONEColumn),String)
            End Get
            Set
                Me(Me.tableSP_GET_CARTA_VALORI_EMESSA.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VALOREUNITARIO() As Double
            Get
                Return CType(Me(Me.tableSP_GET_CARTA_VALORI_EMESSA.VALOREUNITARIOColumn),Double)
            End Get
            Set
                Me(Me.tableSP_GET_CARTA_VALORI_EMESSA.VALOREUNITARIOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IMPORTO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_CARTA_VALORI_EMESSA.IMPORTOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IMPORTO' nella tabella 'SP_GET_CARTA_VALORI_EMESSA' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_CARTA_VALORI_EMESSA.IMPORTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIMPORTONull() As Boolean
            Return Me.IsNull(Me.tableSP_GET_CARTA_VALORI_EMESSA.IMPORTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIMPORTONull()
            Me(Me.tableSP_GET_CARTA_VALORI_EMESSA.IMPORTOColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SP_GET_U88_PATENTINORow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_GET_U88_PATENTINO As SP_GET_U88_PATENTINODataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_GET_U88_PATENTINO = CType(Me.Table,SP_GET_U88_PATENTINODataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DEN1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_U88_PATENTINO.DEN1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DEN1' nella tabella 'SP_GET_U88_PATENTINO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_U88_PATENTINO.DEN1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property KG1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_U88_PATENTINO.KG1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'KG1' nella tabella 'SP_GET_U88_PATENTINO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_U88_PATENTINO.KG1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IMP1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_U88_PATENTINO.IMP1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IMP1' nella tabella 'SP_GET_U88_PATENTINO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_U88_PATENTINO.IMP1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DEN2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_U88_PATENTINO.DEN2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DEN2' nella tabella 'SP_GET_U88_PATENTINO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_U88_PATENTINO.DEN2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property KG2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_U88_PATENTINO.KG2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'KG2' nella tabella 'SP_GET_U88_PATENTINO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_U88_PATENTINO.KG2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IMP2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_U88_PATENTINO.IMP2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IMP2' nella tabella 'SP_GET_U88_PATENTINO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_U88_PATENTINO.IMP2Column) = value
            End Set
        End Property
        
    End Class
    
End Class
