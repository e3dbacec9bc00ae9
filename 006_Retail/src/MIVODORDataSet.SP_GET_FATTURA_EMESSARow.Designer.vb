Option Strict Off
Option Explicit On

Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_GET_U88_PATENTINORow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DEN3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_U88_PATENTINO.DEN3Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DEN3' nella tabella 'SP_GET_U88_PATENTINO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_U88_PATENTINO.DEN3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property KG3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_U88_PATENTINO.KG3Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'KG3' nella tabella 'SP_GET_U88_PATENTINO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_U88_PATENTINO.KG3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IMP3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_U88_PATENTINO.IMP3Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IMP3' nella tabella 'SP_GET_U88_PATENTINO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_U88_PATENTINO.IMP3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDEN1Null() As Boolean
            Return Me.IsNull(Me.tableSP_GET_U88_PATENTINO.DEN1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDEN1Null()
            Me(Me.tableSP_GET_U88_PATENTINO.DEN1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKG1Null() As Boolean
            Return Me.IsNull(Me.tableSP_GET_U88_PATENTINO.KG1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKG1Null()
            Me(Me.tableSP_GET_U88_PATENTINO.KG1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIMP1Null() As Boolean
            Return Me.IsNull(Me.tableSP_GET_U88_PATENTINO.IMP1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIMP1Null()
            Me(Me.tableSP_GET_U88_PATENTINO.IMP1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDEN2Null() As Boolean
            Return Me.IsNull(Me.tableSP_GET_U88_PATENTINO.DEN2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDEN2Null()
            Me(Me.tableSP_GET_U88_PATENTINO.DEN2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKG2Null() As Boolean
            Return Me.IsNull(Me.tableSP_GET_U88_PATENTINO.KG2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKG2Null()
            Me(Me.tableSP_GET_U88_PATENTINO.KG2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIMP2Null() As Boolean
            Return Me.IsNull(Me.tableSP_GET_U88_PATENTINO.IMP2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIMP2Null()
            Me(Me.tableSP_GET_U88_PATENTINO.IMP2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDEN3Null() As Boolean
            Return Me.IsNull(Me.tableSP_GET_U88_PATENTINO.DEN3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDEN3Null()
            Me(Me.tableSP_GET_U88_PATENTINO.DEN3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKG3Null() As Boolean
            Return Me.IsNull(Me.tableSP_GET_U88_PATENTINO.KG3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKG3Null()
            Me(Me.tableSP_GET_U88_PATENTINO.KG3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIMP3Null() As Boolean
            Return Me.IsNull(Me.tableSP_GET_U88_PATENTINO.IMP3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIMP3Null()
            Me(Me.tableSP_GET_U88_PATENTINO.IMP3Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_GET_DDT_EMESSIRow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_GET_DDT_EMESSI As SP_GET_DDT_EMESSIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_GET_DDT_EMESSI = CType(Me.Table,SP_GET_DDT_EMESSIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODARTICOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_DDT_EMESSI.CODARTICOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODARTICOLO' nella tabella 'SP_GET_DDT_EMESSI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_DDT_EMESSI.CODARTICOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_DDT_EMESSI.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'SP_GET_DDT_EMESSI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_DDT_EMESSI.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QUANTITA() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_DDT_EMESSI.QUANTITAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QUANTITA' nella tabella 'SP_GET_DDT_EMESSI' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_DDT_EMESSI.QUANTITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UNITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_DDT_EMESSI.UNITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UNITA' nella tabella 'SP_GET_DDT_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_DDT_EMESSI.UNITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_DDT_EMESSI.PREZZOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO' nella tabella 'SP_GET_DDT_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_DDT_EMESSI.PREZZOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VARIAZIONE() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_DDT_EMESSI.VARIAZIONEColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'VARIAZIONE' nella tabella 'SP_GET_DDT_EMESSI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_DDT_EMESSI.VARIAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RIGO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_DDT_EMESSI.RIGOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'RIGO' nella tabella 'SP_GET_DDT_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_DDT_EMESSI.RIGOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PIVA() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_DDT_EMESSI.PIVAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PIVA' nella tabella 'SP_GET_DDT_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_DDT_EMESSI.PIVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODARTICOLONull() As Boolean
            Return Me.IsNull(Me.tableSP_GET_DDT_EMESSI.CODARTICOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODARTICOLONull()
            Me(Me.tableSP_GET_DDT_EMESSI.CODARTICOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableSP_GET_DDT_EMESSI.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableSP_GET_DDT_EMESSI.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQUANTITANull() As Boolean
            Return Me.IsNull(Me.tableSP_GET_DDT_EMESSI.QUANTITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQUANTITANull()
            Me(Me.tableSP_GET_DDT_EMESSI.QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUNITANull() As Boolean
            Return Me.IsNull(Me.tableSP_GET_DDT_EMESSI.UNITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUNITANull()
            Me(Me.tableSP_GET_DDT_EMESSI.UNITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZONull() As Boolean
            Return Me.IsNull(Me.tableSP_GET_DDT_EMESSI.PREZZOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZONull()
            Me(Me.tableSP_GET_DDT_EMESSI.PREZZOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVARIAZIONENull() As Boolean
            Return Me.IsNull(Me.tableSP_GET_DDT_EMESSI.VARIAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVARIAZIONENull()
            Me(Me.tableSP_GET_DDT_EMESSI.VARIAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRIGONull() As Boolean
            Return Me.IsNull(Me.tableSP_GET_DDT_EMESSI.RIGOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRIGONull()
            Me(Me.tableSP_GET_DDT_EMESSI.RIGOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPIVANull() As Boolean
            Return Me.IsNull(Me.tableSP_GET_DDT_EMESSI.PIVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPIVANull()
            Me(Me.tableSP_GET_DDT_EMESSI.PIVAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_GET_FATTURA_EMESSARow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_GET_FATTURA_EMESSA As SP_GET_FATTURA_EMESSADataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_GET_FATTURA_EMESSA = CType(Me.Table,SP_GET_FATTURA_EMESSADataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODARTICOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_FATTURA_EMESSA.CODARTICOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODARTICOLO' nella tabella 'SP_GET_FATTURA_EMESSA' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_FATTURA_EMESSA.CODARTICOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_FATTURA_EMESSA.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'SP_GET_FATTURA_EMESSA' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_FATTURA_EMESSA.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QUANTITA() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_FATTURA_EMESSA.QUANTITAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QUANTITA' nella tabella 'SP_GET_FATTURA_EMESSA' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_FATTURA_EMESSA.QUANTITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UNITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_FATTURA_EMESSA.UNITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UNITA' nella tabella 'SP_GET_FATTURA_EMESSA' è DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_FATTURA_EMESSA.UNITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_FATTURA_EMESSA.PREZZOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO' nella tabella 'SP_GET_FATTURA_EMESSA' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_FATTURA_EMESSA.PREZZOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VARIAZIONE() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_FATTURA_EMESSA.VARIAZIONEColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'VARIAZIONE' nella tabella 'SP_GET_FATTURA_EMESSA' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_FATTURA_EMESSA.VARIAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RIGO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_FATTURA_EMESSA.RIGOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'RIGO' nella tabella 'SP_GET_FATTURA_EMESSA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_FATTURA_EMESSA.RIGOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PIVA() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_FATTURA_EMESSA.PIVAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PIVA' nella tabella 'SP_GET_FATTURA_EMESSA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_FATTURA_EMESSA.PIVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODARTICOLONull() As Boolean
            Return Me.IsNull(Me.tableSP_GET_FATTURA_EMESSA.CODARTICOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODARTICOLONull()
            Me(Me.tableSP_GET_FATTURA_EMESSA.CODARTICOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableSP_GET_FATTURA_EMESSA.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableSP_GET_FATTURA_EMESSA.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQUANTITANull() As Boolean
            Return Me.IsNull(Me.tableSP_GET_FATTURA_EMESSA.QUANTITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQUANTITANull()
            Me(Me.tableSP_GET_FATTURA_EMESSA.QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUNITANull() As Boolean
            Return Me.IsNull(Me.tableSP_GET_FATTURA_EMESSA.UNITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUNITANull()
            Me(Me.tableSP_GET_FATTURA_EMESSA.UNITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZONull() As Boolean
            Return Me.IsNull(Me.tableSP_GET_FATTURA_EMESSA.PREZZOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZONull()
            Me(Me.tableSP_GET_FATTURA_EMESSA.PREZZOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVARIAZIONENull() As Boolean
            Return Me.IsNull(Me.tableSP_GET_FATTURA_EMESSA.VARIAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVARIAZIONENull()
            Me(Me.tableSP_GET_FATTURA_EMESSA.VARIAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRIGONull() As Boolean
            Return Me.IsNull(Me.tableSP_GET_FATTURA_EMESSA.RIGOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRIGONull()
            Me(Me.tableSP_GET_FATTURA_EMESSA.RIGOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPIVANull() As Boolean
            Return Me.IsNull(Me.tableSP_GET_FATTURA_EMESSA.PIVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPIVANull()
            Me(Me.tableSP_GET_FATTURA_EMESSA.PIVAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SP_GET_RICEVUTA_FISCALERow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_GET_RICEVUTA_FISCALE As SP_GET_RICEVUTA_FISCALEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_GET_RICEVUTA_FISCALE = CType(Me.Table,SP_GET_RICEVUTA_FISCALEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODARTICOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_RICEVUTA_FISCALE.CODARTICOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODARTICOLO' nella tabella 'SP_GET_RICEVUTA_FISCALE' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_RICEVUTA_FISCALE.CODARTICOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_RICEVUTA_FISCALE.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'SP_GET_RICEVUTA_FISCALE' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_RICEVUTA_FISCALE.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QUANTITA() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_RICEVUTA_FISCALE.QUANTITAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QUANTITA' nella tabella 'SP_GET_RICEVUTA_FISCALE' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_RICEVUTA_FISCALE.QUANTITAColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
