Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_MARGINIRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_TOT_PREZZOVENDITA_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_MARGINI.__TOT_PREZZOVENDITA_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_TOT_PREZZOVENDITA_Null()
            Me(Me.tableRPT_MARGINI.__TOT_PREZZOVENDITA_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_TOT_PREZZOACQUISTO_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_MARGINI.__TOT_PREZZOACQUISTO_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_TOT_PREZZOACQUISTO_Null()
            Me(Me.tableRPT_MARGINI.__TOT_PREZZOACQUISTO_Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_DISTRIBUZIONERow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_DISTRIBUZIONE As RPT_DISTRIBUZIONEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_DISTRIBUZIONE = CType(Me.Table,RPT_DISTRIBUZIONEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TITOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DISTRIBUZIONE.TITOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TITOLO' nella tabella 'RPT_DISTRIBUZIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DISTRIBUZIONE.TITOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SOTTOTITOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DISTRIBUZIONE.SOTTOTITOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SOTTOTITOLO' nella tabella 'RPT_DISTRIBUZIONE' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DISTRIBUZIONE.SOTTOTITOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BARCODE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DISTRIBUZIONE.BARCODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'BARCODE' nella tabella 'RPT_DISTRIBUZIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DISTRIBUZIONE.BARCODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BARCODEUSCITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DISTRIBUZIONE.BARCODEUSCITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'BARCODEUSCITA' nella tabella 'RPT_DISTRIBUZIONE' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DISTRIBUZIONE.BARCODEUSCITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZOACQUISTO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DISTRIBUZIONE.PREZZOACQUISTOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZOACQUISTO' nella tabella 'RPT_DISTRIBUZIONE' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DISTRIBUZIONE.PREZZOACQUISTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZOVENDITA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DISTRIBUZIONE.PREZZOVENDITAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZOVENDITA' nella tabella 'RPT_DISTRIBUZIONE' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DISTRIBUZIONE.PREZZOVENDITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTAEVASA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DISTRIBUZIONE.QTAEVASAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTAEVASA' nella tabella 'RPT_DISTRIBUZIONE' è DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DISTRIBUZIONE.QTAEVASAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTARESA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DISTRIBUZIONE.QTARESAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTARESA' nella tabella 'RPT_DISTRIBUZIONE' è DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DISTRIBUZIONE.QTARESAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTITOLONull() As Boolean
            Return Me.IsNull(Me.tableRPT_DISTRIBUZIONE.TITOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTITOLONull()
            Me(Me.tableRPT_DISTRIBUZIONE.TITOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSOTTOTITOLONull() As Boolean
            Return Me.IsNull(Me.tableRPT_DISTRIBUZIONE.SOTTOTITOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSOTTOTITOLONull()
            Me(Me.tableRPT_DISTRIBUZIONE.SOTTOTITOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBARCODENull() As Boolean
            Return Me.IsNull(Me.tableRPT_DISTRIBUZIONE.BARCODEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBARCODENull()
            Me(Me.tableRPT_DISTRIBUZIONE.BARCODEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBARCODEUSCITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_DISTRIBUZIONE.BARCODEUSCITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBARCODEUSCITANull()
            Me(Me.tableRPT_DISTRIBUZIONE.BARCODEUSCITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZOACQUISTONull() As Boolean
            Return Me.IsNull(Me.tableRPT_DISTRIBUZIONE.PREZZOACQUISTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZOACQUISTONull()
            Me(Me.tableRPT_DISTRIBUZIONE.PREZZOACQUISTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZOVENDITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_DISTRIBUZIONE.PREZZOVENDITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZOVENDITANull()
            Me(Me.tableRPT_DISTRIBUZIONE.PREZZOVENDITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTAEVASANull() As Boolean
            Return Me.IsNull(Me.tableRPT_DISTRIBUZIONE.QTAEVASAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTAEVASANull()
            Me(Me.tableRPT_DISTRIBUZIONE.QTAEVASAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTARESANull() As Boolean
            Return Me.IsNull(Me.tableRPT_DISTRIBUZIONE.QTARESAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTARESANull()
            Me(Me.tableRPT_DISTRIBUZIONE.QTARESAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_AGG_TABACCHIRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_AGG_TABACCHI As RPT_AGG_TABACCHIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_AGG_TABACCHI = CType(Me.Table,RPT_AGG_TABACCHIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_AGG_TABACCHI.DATAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DATA' nella tabella 'RPT_AGG_TABACCHI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_AGG_TABACCHI.DATAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODARTFOR() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_AGG_TABACCHI.CODARTFORColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODARTFOR' nella tabella 'RPT_AGG_TABACCHI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_AGG_TABACCHI.CODARTFORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_AGG_TABACCHI.PREZZOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO' nella tabella 'RPT_AGG_TABACCHI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_AGG_TABACCHI.PREZZOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property STATO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_AGG_TABACCHI.STATOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'STATO' nella tabella 'RPT_AGG_TABACCHI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_AGG_TABACCHI.STATOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODARTICOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_AGG_TABACCHI.CODARTICOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODARTICOLO' nella tabella 'RPT_AGG_TABACCHI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_AGG_TABACCHI.CODARTICOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ARTICOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_AGG_TABACCHI.ARTICOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ARTICOLO' nella tabella 'RPT_AGG_TABACCHI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_AGG_TABACCHI.ARTICOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODCATEGORIA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_AGG_TABACCHI.CODCATEGORIAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODCATEGORIA' nella tabella 'RPT_AGG_TABACCHI' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_AGG_TABACCHI.CODCATEGORIAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CATEGORIA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_AGG_TABACCHI.CATEGORIAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CATEGORIA' nella tabella 'RPT_AGG_TABACCHI' è DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_AGG_TABACCHI.CATEGORIAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATANull() As Boolean
            Return Me.IsNull(Me.tableRPT_AGG_TABACCHI.DATAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATANull()
            Me(Me.tableRPT_AGG_TABACCHI.DATAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODARTFORNull() As Boolean
            Return Me.IsNull(Me.tableRPT_AGG_TABACCHI.CODARTFORColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODARTFORNull()
            Me(Me.tableRPT_AGG_TABACCHI.CODARTFORColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZONull() As Boolean
            Return Me.IsNull(Me.tableRPT_AGG_TABACCHI.PREZZOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZONull()
            Me(Me.tableRPT_AGG_TABACCHI.PREZZOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSTATONull() As Boolean
            Return Me.IsNull(Me.tableRPT_AGG_TABACCHI.STATOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSTATONull()
            Me(Me.tableRPT_AGG_TABACCHI.STATOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODARTICOLONull() As Boolean
            Return Me.IsNull(Me.tableRPT_AGG_TABACCHI.CODARTICOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODARTICOLONull()
            Me(Me.tableRPT_AGG_TABACCHI.CODARTICOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsARTICOLONull() As Boolean
            Return Me.IsNull(Me.tableRPT_AGG_TABACCHI.ARTICOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetARTICOLONull()
            Me(Me.tableRPT_AGG_TABACCHI.ARTICOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODCATEGORIANull() As Boolean
            Return Me.IsNull(Me.tableRPT_AGG_TABACCHI.CODCATEGORIAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODCATEGORIANull()
            Me(Me.tableRPT_AGG_TABACCHI.CODCATEGORIAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCATEGORIANull() As Boolean
            Return Me.IsNull(Me.tableRPT_AGG_TABACCHI.CATEGORIAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCATEGORIANull()
            Me(Me.tableRPT_AGG_TABACCHI.CATEGORIAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RPT_RESI_FORNITIRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_RESI_FORNITI As RPT_RESI_FORNITIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_RESI_FORNITI = CType(Me.Table,RPT_RESI_FORNITIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TITOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI_FORNITI.TITOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TITOLO' nella tabella 'RPT_RESI_FORNITI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI_FORNITI.TITOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUMERO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI_FORNITI.NUMEROColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NUMERO' nella tabella 'RPT_RESI_FORNITI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI_FORNITI.NUMEROColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATAUSCITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI_FORNITI.DATAUSCITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DATAUSCITA' nella tabella 'RPT_RESI_FORNITI' è DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI_FORNITI.DATAUSCITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZONETTO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI_FORNITI.PREZZONETTOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZONETTO' nella tabella 'RPT_RESI_FORNITI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI_FORNITI.PREZZONETTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COPIERESE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI_FORNITI.COPIERESEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'COPIERESE' nella tabella 'RPT_RESI_FORNITI' è DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI_FORNITI.COPIERESEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZOVENDITA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI_FORNITI.PREZZOVENDITAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZOVENDITA' nella tabella 'RPT_RESI_FORNITI' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI_FORNITI.PREZZOVENDITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FORNITO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI_FORNITI.FORNITOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FORNITO' nella tabella 'RPT_RESI_FORNITI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI_FORNITI.FORNITOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTITOLONull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI_FORNITI.TITOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTITOLONull()
            Me(Me.tableRPT_RESI_FORNITI.TITOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUMERONull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI_FORNITI.NUMEROColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUMERONull()
            Me(Me.tableRPT_RESI_FORNITI.NUMEROColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATAUSCITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI_FORNITI.DATAUSCITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATAUSCITANull()
            Me(Me.tableRPT_RESI_FORNITI.DATAUSCITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZONETTONull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI_FORNITI.PREZZONETTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZONETTONull()
            Me(Me.tableRPT_RESI_FORNITI.PREZZONETTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOPIERESENull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI_FORNITI.COPIERESEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOPIERESENull()
            Me(Me.tableRPT_RESI_FORNITI.COPIERESEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZOVENDITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI_FORNITI.PREZZOVENDITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZOVENDITANull()
            Me(Me.tableRPT_RESI_FORNITI.PREZZOVENDITAColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
