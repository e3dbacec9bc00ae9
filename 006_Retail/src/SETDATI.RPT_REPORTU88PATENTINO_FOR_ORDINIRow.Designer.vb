Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_CLEAR_FIDELITYRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_CLEAR_FIDELITY As RPT_CLEAR_FIDELITYDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE_PRODOTTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_CLEAR_FIDELITY.__CODICE_PRODOTTO_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[CODICE PRODOTTO]' nella tabella 'RPT_CLEAR_FIDELITY' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CLEAR_FIDELITY.__CODICE_PRODOTTO_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_CLEAR_FIDELITY.__DESCRIZIONE_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[DESCRIZIONE]' nella tabella 'RPT_CLEAR_FIDELITY' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CLEAR_FIDELITY.__DESCRIZIONE_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property __U_M__VENDITA_() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_CLEAR_FIDELITY.__U_M__VENDITA_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[U.M. VENDITA]' nella tabella 'RPT_CLEAR_FIDELITY' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CLEAR_FIDELITY.__U_M__VENDITA_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTAVENDUTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_CLEAR_FIDELITY.QTAVENDUTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTAVENDUTA' nella tabella 'RPT_CLEAR_FIDELITY' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CLEAR_FIDELITY.QTAVENDUTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_IVATO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_CLEAR_FIDELITY.__PREZZO_IVATO_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[PREZZO IVATO]' nella tabella 'RPT_CLEAR_FIDELITY' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CLEAR_FIDELITY.__PREZZO_IVATO_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_NETTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_CLEAR_FIDELITY.__PREZZO_NETTO_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[PREZZO NETTO]' nella tabella 'RPT_CLEAR_FIDELITY' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CLEAR_FIDELITY.__PREZZO_NETTO_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_QUANTITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_CLEAR_FIDELITY.__PREZZO_QUANTITA_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[PREZZO QUANTITA]' nella tabella 'RPT_CLEAR_FIDELITY' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CLEAR_FIDELITY.__PREZZO_QUANTITA_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODFIDELITYNull() As Boolean
            Return Me.IsNull(Me.tableRPT_CLEAR_FIDELITY.CODFIDELITYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODFIDELITYNull()
            Me(Me.tableRPT_CLEAR_FIDELITY.CODFIDELITYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_CODICE_PRODOTTO_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_CLEAR_FIDELITY.__CODICE_PRODOTTO_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_CODICE_PRODOTTO_Null()
            Me(Me.tableRPT_CLEAR_FIDELITY.__CODICE_PRODOTTO_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_DESCRIZIONE_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_CLEAR_FIDELITY.__DESCRIZIONE_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_DESCRIZIONE_Null()
            Me(Me.tableRPT_CLEAR_FIDELITY.__DESCRIZIONE_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is__U_M__VENDITA_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_CLEAR_FIDELITY.__U_M__VENDITA_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set__U_M__VENDITA_Null()
            Me(Me.tableRPT_CLEAR_FIDELITY.__U_M__VENDITA_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTAVENDUTANull() As Boolean
            Return Me.IsNull(Me.tableRPT_CLEAR_FIDELITY.QTAVENDUTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTAVENDUTANull()
            Me(Me.tableRPT_CLEAR_FIDELITY.QTAVENDUTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_PREZZO_IVATO_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_CLEAR_FIDELITY.__PREZZO_IVATO_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_PREZZO_IVATO_Null()
            Me(Me.tableRPT_CLEAR_FIDELITY.__PREZZO_IVATO_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_PREZZO_NETTO_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_CLEAR_FIDELITY.__PREZZO_NETTO_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_PREZZO_NETTO_Null()
            Me(Me.tableRPT_CLEAR_FIDELITY.__PREZZO_NETTO_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_PREZZO_QUANTITA_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_CLEAR_FIDELITY.__PREZZO_QUANTITA_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_PREZZO_QUANTITA_Null()
            Me(Me.tableRPT_CLEAR_FIDELITY.__PREZZO_QUANTITA_Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_REPORTU88PATENTINO_FOR_ORDINIRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_REPORTU88PATENTINO_FOR_ORDINI As RPT_REPORTU88PATENTINO_FOR_ORDINIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI = CType(Me.Table,RPT_REPORTU88PATENTINO_FOR_ORDINIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DEN1() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.DEN1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DEN1' nella tabella 'RPT_REPORTU88PATENTINO_FOR_ORDINI' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.DEN1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property KG1() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.KG1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'KG1' nella tabella 'RPT_REPORTU88PATENTINO_FOR_ORDINI' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.KG1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IMP1() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.IMP1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IMP1' nella tabella 'RPT_REPORTU88PATENTINO_FOR_ORDINI' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.IMP1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DEN2() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.DEN2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DEN2' nella tabella 'RPT_REPORTU88PATENTINO_FOR_ORDINI' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.DEN2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property KG2() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.KG2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'KG2' nella tabella 'RPT_REPORTU88PATENTINO_FOR_ORDINI' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.KG2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IMP2() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.IMP2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IMP2' nella tabella 'RPT_REPORTU88PATENTINO_FOR_ORDINI' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.IMP2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DEN3() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.DEN3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DEN3' nella tabella 'RPT_REPORTU88PATENTINO_FOR_ORDINI' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.DEN3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property KG3() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.KG3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'KG3' nella tabella 'RPT_REPORTU88PATENTINO_FOR_ORDINI' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.KG3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IMP3() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.IMP3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IMP3' nella tabella 'RPT_REPORTU88PATENTINO_FOR_ORDINI' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.IMP3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDEN1Null() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.DEN1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDEN1Null()
            Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.DEN1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKG1Null() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.KG1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKG1Null()
            Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.KG1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIMP1Null() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.IMP1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIMP1Null()
            Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.IMP1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDEN2Null() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.DEN2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDEN2Null()
            Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.DEN2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKG2Null() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.KG2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKG2Null()
            Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.KG2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIMP2Null() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.IMP2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIMP2Null()
            Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.IMP2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDEN3Null() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.DEN3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDEN3Null()
            Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.DEN3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKG3Null() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.KG3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKG3Null()
            Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.KG3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIMP3Null() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.IMP3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIMP3Null()
            Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.IMP3Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RPT_ACQUISTIRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_ACQUISTI As RPT_ACQUISTIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_ACQUISTI = CType(Me.Table,RPT_ACQUISTIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property data() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ACQUISTI.dataColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'data' nella tabella 'RPT_ACQUISTI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_ACQUISTI.dataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property prodotto() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ACQUISTI.prodottoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'prodotto' nella tabella 'RPT_ACQUISTI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_ACQUISTI.prodottoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property unita() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ACQUISTI.unitaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'unita' nella tabella 'RPT_ACQUISTI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_ACQUISTI.unitaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property qta() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ACQUISTI.qtaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'qta' nella tabella 'RPT_ACQUISTI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_ACQUISTI.qtaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property totale_riga() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ACQUISTI.totale_rigaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'totale_riga' nella tabella 'RPT_ACQUISTI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_ACQUISTI.totale_rigaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property n_ordine() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ACQUISTI.n_ordineColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'n_ordine' nella tabella 'RPT_ACQUISTI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_ACQUISTI.n_ordineColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fornitore() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ACQUISTI.fornitoreColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'fornitore' nella tabella 'RPT_ACQUISTI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_ACQUISTI.fornitoreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdataNull() As Boolean
            Return Me.IsNull(Me.tableRPT_ACQUISTI.dataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdataNull()
            Me(Me.tableRPT_ACQUISTI.dataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsprodottoNull() As Boolean
            Return Me.IsNull(Me.tableRPT_ACQUISTI.prodottoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetprodottoNull()
            Me(Me.tableRPT_ACQUISTI.prodottoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsunitaNull() As Boolean
            Return Me.IsNull(Me.tableRPT_ACQUISTI.unitaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetunitaNull()
            Me(Me.tableRPT_ACQUISTI.unitaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsqtaNull() As Boolean
            Return Me.IsNull(Me.tableRPT_ACQUISTI.qtaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetqtaNull()
            Me(Me.tableRPT_ACQUISTI.qtaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istotale_rigaNull() As Boolean
            Return Me.IsNull(Me.tableRPT_ACQUISTI.totale_rigaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settotale_rigaNull()
            Me(Me.tableRPT_ACQUISTI.totale_rigaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isn_ordineNull() As Boolean
            Return Me.IsNull(Me.tableRPT_ACQUISTI.n_ordineColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setn_ordineNull()
            Me(Me.tableRPT_ACQUISTI.n_ordineColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfornitoreNull() As Boolean
            Return Me.IsNull(Me.tableRPT_ACQUISTI.fornitoreColumn)
        End Function
    End Class
End Class
