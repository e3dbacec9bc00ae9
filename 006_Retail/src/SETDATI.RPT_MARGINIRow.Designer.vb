Option Strict Off
Option Explicit On

Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_FATTUREEMESSERow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODFATTURANull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTUREEMESSE.CODFATTURAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODFATTURANull()
            Me(Me.tableRPT_FATTUREEMESSE.CODFATTURAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODAZIENDANull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTUREEMESSE.CODAZIENDAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODAZIENDANull()
            Me(Me.tableRPT_FATTUREEMESSE.CODAZIENDAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUMERONull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTUREEMESSE.NUMEROColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUMERONull()
            Me(Me.tableRPT_FATTUREEMESSE.NUMEROColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATANull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTUREEMESSE.DATAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATANull()
            Me(Me.tableRPT_FATTUREEMESSE.DATAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODOPERATORENull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTUREEMESSE.CODOPERATOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODOPERATORENull()
            Me(Me.tableRPT_FATTUREEMESSE.CODOPERATOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALENull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTUREEMESSE.TOTALEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALENull()
            Me(Me.tableRPT_FATTUREEMESSE.TOTALEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCLIENTENull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTUREEMESSE.CLIENTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCLIENTENull()
            Me(Me.tableRPT_FATTUREEMESSE.CLIENTEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_REPORTTABACCHIRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_REPORTTABACCHI As RPT_REPORTTABACCHIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_REPORTTABACCHI = CType(Me.Table,RPT_REPORTTABACCHIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORTTABACCHI.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'RPT_REPORTTABACCHI' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORTTABACCHI.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODARTFOR() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORTTABACCHI.CODARTFORColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODARTFOR' nella tabella 'RPT_REPORTTABACCHI' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORTTABACCHI.CODARTFORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QUANTITA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORTTABACCHI.QUANTITAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QUANTITA' nella tabella 'RPT_REPORTTABACCHI' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORTTABACCHI.QUANTITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZOVENDITA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORTTABACCHI.PREZZOVENDITAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZOVENDITA' nella tabella 'RPT_REPORTTABACCHI' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORTTABACCHI.PREZZOVENDITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTRIGA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORTTABACCHI.TOTRIGAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTRIGA' nella tabella 'RPT_REPORTTABACCHI' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORTTABACCHI.TOTRIGAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTTABACCHI.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableRPT_REPORTTABACCHI.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODARTFORNull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTTABACCHI.CODARTFORColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODARTFORNull()
            Me(Me.tableRPT_REPORTTABACCHI.CODARTFORColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQUANTITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTTABACCHI.QUANTITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQUANTITANull()
            Me(Me.tableRPT_REPORTTABACCHI.QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZOVENDITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTTABACCHI.PREZZOVENDITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZOVENDITANull()
            Me(Me.tableRPT_REPORTTABACCHI.PREZZOVENDITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTRIGANull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTTABACCHI.TOTRIGAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTRIGANull()
            Me(Me.tableRPT_REPORTTABACCHI.TOTRIGAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_LISTARALRETORRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_LISTARALRETOR As RPT_LISTARALRETORDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_LISTARALRETOR = CType(Me.Table,RPT_LISTARALRETORDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GIACENZAINIZIALE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_LISTARALRETOR.GIACENZAINIZIALEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'GIACENZAINIZIALE' nella tabella 'RPT_LISTARALRETOR' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_LISTARALRETOR.GIACENZAINIZIALEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TITOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_LISTARALRETOR.TITOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TITOLO' nella tabella 'RPT_LISTARALRETOR' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_LISTARALRETOR.TITOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BARCODE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_LISTARALRETOR.BARCODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'BARCODE' nella tabella 'RPT_LISTARALRETOR' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_LISTARALRETOR.BARCODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BARCODEUSCITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_LISTARALRETOR.BARCODEUSCITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'BARCODEUSCITA' nella tabella 'RPT_LISTARALRETOR' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_LISTARALRETOR.BARCODEUSCITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZOVENDITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_LISTARALRETOR.PREZZOVENDITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZOVENDITA' nella tabella 'RPT_LISTARALRETOR' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_LISTARALRETOR.PREZZOVENDITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATAIMPORT() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_LISTARALRETOR.DATAIMPORTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DATAIMPORT' nella tabella 'RPT_LISTARALRETOR' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_LISTARALRETOR.DATAIMPORTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGIACENZAINIZIALENull() As Boolean
            Return Me.IsNull(Me.tableRPT_LISTARALRETOR.GIACENZAINIZIALEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGIACENZAINIZIALENull()
            Me(Me.tableRPT_LISTARALRETOR.GIACENZAINIZIALEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTITOLONull() As Boolean
            Return Me.IsNull(Me.tableRPT_LISTARALRETOR.TITOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTITOLONull()
            Me(Me.tableRPT_LISTARALRETOR.TITOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBARCODENull() As Boolean
            Return Me.IsNull(Me.tableRPT_LISTARALRETOR.BARCODEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBARCODENull()
            Me(Me.tableRPT_LISTARALRETOR.BARCODEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBARCODEUSCITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_LISTARALRETOR.BARCODEUSCITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBARCODEUSCITANull()
            Me(Me.tableRPT_LISTARALRETOR.BARCODEUSCITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZOVENDITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_LISTARALRETOR.PREZZOVENDITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZOVENDITANull()
            Me(Me.tableRPT_LISTARALRETOR.PREZZOVENDITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATAIMPORTNull() As Boolean
            Return Me.IsNull(Me.tableRPT_LISTARALRETOR.DATAIMPORTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATAIMPORTNull()
            Me(Me.tableRPT_LISTARALRETOR.DATAIMPORTColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RPT_MARGINIRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_MARGINI As RPT_MARGINIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_MARGINI = CType(Me.Table,RPT_MARGINIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE_PRODOTTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MARGINI.__CODICE_PRODOTTO_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[CODICE PRODOTTO]' nella tabella 'RPT_MARGINI' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MARGINI.__CODICE_PRODOTTO_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE_FORNITORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MARGINI.__CODICE_FORNITORE_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[CODICE FORNITORE]' nella tabella 'RPT_MARGINI' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MARGINI.__CODICE_FORNITORE_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MARGINI.__DESCRIZIONE_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[DESCRIZIONE]' nella tabella 'RPT_MARGINI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MARGINI.__DESCRIZIONE_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_VENDITA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MARGINI.__PREZZO_VENDITA_Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[PREZZO VENDITA]' nella tabella 'RPT_MARGINI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MARGINI.__PREZZO_VENDITA_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_ACQUISTO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MARGINI.__PREZZO_ACQUISTO_Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[PREZZO ACQUISTO]' nella tabella 'RPT_MARGINI' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MARGINI.__PREZZO_ACQUISTO_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MARGINE_IVATO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MARGINI.__MARGINE_IVATO_Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[MARGINE IVATO]' nella tabella 'RPT_MARGINI' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MARGINI.__MARGINE_IVATO_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MARGINE_NON_IVATO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MARGINI.__MARGINE_NON_IVATO_Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[MARGINE NON IVATO]' nella tabella 'RPT_MARGINI' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MARGINI.__MARGINE_NON_IVATO_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTA_VENDUTA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MARGINI.__QTA_VENDUTA_Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[QTA VENDUTA]' nella tabella 'RPT_MARGINI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MARGINI.__QTA_VENDUTA_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOT_PREZZOVENDITA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MARGINI.__TOT_PREZZOVENDITA_Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[TOT_PREZZOVENDITA]' nella tabella 'RPT_MARGINI' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MARGINI.__TOT_PREZZOVENDITA_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOT_PREZZOACQUISTO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MARGINI.__TOT_PREZZOACQUISTO_Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[TOT_PREZZOACQUISTO]' nella tabella 'RPT_MARGINI' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MARGINI.__TOT_PREZZOACQUISTO_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_CODICE_PRODOTTO_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_MARGINI.__CODICE_PRODOTTO_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_CODICE_PRODOTTO_Null()
            Me(Me.tableRPT_MARGINI.__CODICE_PRODOTTO_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_CODICE_FORNITORE_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_MARGINI.__CODICE_FORNITORE_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_CODICE_FORNITORE_Null()
            Me(Me.tableRPT_MARGINI.__CODICE_FORNITORE_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_DESCRIZIONE_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_MARGINI.__DESCRIZIONE_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_DESCRIZIONE_Null()
            Me(Me.tableRPT_MARGINI.__DESCRIZIONE_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_PREZZO_VENDITA_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_MARGINI.__PREZZO_VENDITA_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_PREZZO_VENDITA_Null()
            Me(Me.tableRPT_MARGINI.__PREZZO_VENDITA_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_PREZZO_ACQUISTO_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_MARGINI.__PREZZO_ACQUISTO_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_PREZZO_ACQUISTO_Null()
            Me(Me.tableRPT_MARGINI.__PREZZO_ACQUISTO_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_MARGINE_IVATO_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_MARGINI.__MARGINE_IVATO_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_MARGINE_IVATO_Null()
            Me(Me.tableRPT_MARGINI.__MARGINE_IVATO_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_MARGINE_NON_IVATO_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_MARGINI.__MARGINE_NON_IVATO_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_MARGINE_NON_IVATO_Null()
            Me(Me.tableRPT_MARGINI.__MARGINE_NON_IVATO_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_QTA_VENDUTA_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_MARGINI.__QTA_VENDUTA_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_QTA_VENDUTA_Null()
            Me(Me.tableRPT_MARGINI.__QTA_VENDUTA_Column) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
