Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_GET_RICEVUTA_FISCALERow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UNITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_RICEVUTA_FISCALE.UNITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UNITA' nella tabella 'SP_GET_RICEVUTA_FISCALE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_RICEVUTA_FISCALE.UNITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_RICEVUTA_FISCALE.PREZZOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO' nella tabella 'SP_GET_RICEVUTA_FISCALE' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_RICEVUTA_FISCALE.PREZZOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VARIAZIONE() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_RICEVUTA_FISCALE.VARIAZIONEColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'VARIAZIONE' nella tabella 'SP_GET_RICEVUTA_FISCALE' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_RICEVUTA_FISCALE.VARIAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RIGO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_RICEVUTA_FISCALE.RIGOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'RIGO' nella tabella 'SP_GET_RICEVUTA_FISCALE' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_RICEVUTA_FISCALE.RIGOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PIVA() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_GET_RICEVUTA_FISCALE.PIVAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PIVA' nella tabella 'SP_GET_RICEVUTA_FISCALE' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_GET_RICEVUTA_FISCALE.PIVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODARTICOLONull() As Boolean
            Return Me.IsNull(Me.tableSP_GET_RICEVUTA_FISCALE.CODARTICOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODARTICOLONull()
            Me(Me.tableSP_GET_RICEVUTA_FISCALE.CODARTICOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableSP_GET_RICEVUTA_FISCALE.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableSP_GET_RICEVUTA_FISCALE.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQUANTITANull() As Boolean
            Return Me.IsNull(Me.tableSP_GET_RICEVUTA_FISCALE.QUANTITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQUANTITANull()
            Me(Me.tableSP_GET_RICEVUTA_FISCALE.QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUNITANull() As Boolean
            Return Me.IsNull(Me.tableSP_GET_RICEVUTA_FISCALE.UNITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUNITANull()
            Me(Me.tableSP_GET_RICEVUTA_FISCALE.UNITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZONull() As Boolean
            Return Me.IsNull(Me.tableSP_GET_RICEVUTA_FISCALE.PREZZOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZONull()
            Me(Me.tableSP_GET_RICEVUTA_FISCALE.PREZZOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVARIAZIONENull() As Boolean
            Return Me.IsNull(Me.tableSP_GET_RICEVUTA_FISCALE.VARIAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVARIAZIONENull()
            Me(Me.tableSP_GET_RICEVUTA_FISCALE.VARIAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRIGONull() As Boolean
            Return Me.IsNull(Me.tableSP_GET_RICEVUTA_FISCALE.RIGOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRIGONull()
            Me(Me.tableSP_GET_RICEVUTA_FISCALE.RIGOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPIVANull() As Boolean
            Return Me.IsNull(Me.tableSP_GET_RICEVUTA_FISCALE.PIVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPIVANull()
            Me(Me.tableSP_GET_RICEVUTA_FISCALE.PIVAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_READ_FATTURA_DIFFERITARow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_READ_FATTURA_DIFFERITA As SP_READ_FATTURA_DIFFERITADataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_READ_FATTURA_DIFFERITA = CType(Me.Table,SP_READ_FATTURA_DIFFERITADataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_FATTURA_DIFFERITA.CODICEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODICE' nella tabella 'SP_READ_FATTURA_DIFFERITA' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_FATTURA_DIFFERITA.CODICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_FATTURA_DIFFERITA.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'SP_READ_FATTURA_DIFFERITA"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_FATTURA_DIFFERITA.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QUANTITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_FATTURA_DIFFERITA.QUANTITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QUANTITA' nella tabella 'SP_READ_FATTURA_DIFFERITA' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_FATTURA_DIFFERITA.QUANTITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UDM() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_FATTURA_DIFFERITA.UDMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UDM' nella tabella 'SP_READ_FATTURA_DIFFERITA' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_FATTURA_DIFFERITA.UDMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREUNI() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_FATTURA_DIFFERITA.PREUNIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREUNI' nella tabella 'SP_READ_FATTURA_DIFFERITA' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_FATTURA_DIFFERITA.PREUNIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VARRIGO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_FATTURA_DIFFERITA.VARRIGOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'VARRIGO' nella tabella 'SP_READ_FATTURA_DIFFERITA' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_FATTURA_DIFFERITA.VARRIGOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTRIGO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_FATTURA_DIFFERITA.TOTRIGOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTRIGO' nella tabella 'SP_READ_FATTURA_DIFFERITA' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_FATTURA_DIFFERITA.TOTRIGOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IVA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_FATTURA_DIFFERITA.IVAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IVA' nella tabella 'SP_READ_FATTURA_DIFFERITA' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_FATTURA_DIFFERITA.IVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODICENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_FATTURA_DIFFERITA.CODICEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODICENull()
            Me(Me.tableSP_READ_FATTURA_DIFFERITA.CODICEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_FATTURA_DIFFERITA.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableSP_READ_FATTURA_DIFFERITA.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQUANTITANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_FATTURA_DIFFERITA.QUANTITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQUANTITANull()
            Me(Me.tableSP_READ_FATTURA_DIFFERITA.QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUDMNull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_FATTURA_DIFFERITA.UDMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUDMNull()
            Me(Me.tableSP_READ_FATTURA_DIFFERITA.UDMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREUNINull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_FATTURA_DIFFERITA.PREUNIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREUNINull()
            Me(Me.tableSP_READ_FATTURA_DIFFERITA.PREUNIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVARRIGONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_FATTURA_DIFFERITA.VARRIGOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVARRIGONull()
            Me(Me.tableSP_READ_FATTURA_DIFFERITA.VARRIGOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTRIGONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_FATTURA_DIFFERITA.TOTRIGOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTRIGONull()
            Me(Me.tableSP_READ_FATTURA_DIFFERITA.TOTRIGOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIVANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_FATTURA_DIFFERITA.IVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIVANull()
            Me(Me.tableSP_READ_FATTURA_DIFFERITA.IVAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONERow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE As SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE = CType(Me.Table,SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property N_ORDINE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.N_ORDINEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'N_ORDINE' nella tabella 'SP_READ_ORDINI_ESTERNI_IN_COM"& _ 
                            "PILAZIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.N_ORDINEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FORNITORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.FORNITOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FORNITORE' nella tabella 'SP_READ_ORDINI_ESTERNI_IN_CO"& _ 
                            "MPILAZIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.FORNITOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OPERATORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.OPERATOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'OPERATORE' nella tabella 'SP_READ_ORDINI_ESTERNI_IN_CO"& _ 
                            "MPILAZIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.OPERATOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_ARTICOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.COD_ARTICOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'COD_ARTICOLO' nella tabella 'SP_READ_ORDINI_ESTERNI_IN"& _ 
                            "_COMPILAZIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.COD_ARTICOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRODOTTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.PRODOTTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PRODOTTO' nella tabella 'SP_READ_ORDINI_ESTERNI_IN_COMP"& _ 
                            "ILAZIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.PRODOTTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UNITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.UNITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UNITA' nella tabella 'SP_READ_ORDINI_ESTERNI_IN_COMPIL"& _ 
                            "AZIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.UNITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.QTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTA' nella tabella 'SP_READ_ORDINI_ESTERNI_IN_COMPILAZI"& _ 
                            "ONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.QTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALE_RIGA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.TOTALE_RIGAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALE_RIGA' nella tabella 'SP_READ_ORDINI_ESTERNI_IN_"& _ 
                            "COMPILAZIONE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.TOTALE_RIGAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsN_ORDINENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.N_ORDINEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetN_ORDINENull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.N_ORDINEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFORNITORENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.FORNITOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFORNITORENull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.FORNITOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOPERATORENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.OPERATOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOPERATORENull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.OPERATOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_ARTICOLONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.COD_ARTICOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_ARTICOLONull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.COD_ARTICOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRODOTTONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.PRODOTTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRODOTTONull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.PRODOTTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUNITANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.UNITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUNITANull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.UNITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.QTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTANull()
            Me(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.QTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALE_RIGANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE.TOTALE_RIGAColumn)
        End Function
        
    End Class
    
End Class
