Imports System.Data.SqlClient

Namespace MIVODORDataSetTableAdapters

    ''' <summary>
    ''' What every adapter below shares: the connection the caller hands in and the filling of a
    ''' typed table from the stored procedure of the same name. The table is emptied first; a
    ''' connection found closed is opened for the call and closed again, an open one stays open.
    ''' </summary>
    Public MustInherit Class MIVODORTableAdapterBase
        Inherits Global.System.ComponentModel.Component

        ''' <summary>
        ''' This connection is supplied by the caller and is never created or disposed here. It must
        ''' be set before any Fill, because FillFromProcedure reads its State, and a Nothing
        ''' connection fails at that point.
        ''' </summary>
        Private _connection As SqlConnection
        ''' <summary>
        ''' This starts True, so each Fill replaces the table's rows. Set it to False to add a
        ''' second procedure result to rows already loaded.
        ''' </summary>
        Private _clearBeforeFill As Boolean = True

        ''' <summary>
        ''' Several adapters can share one SqlConnection. Because an adapter that finds it open
        ''' leaves it open, whoever opened the connection decides when it closes.
        ''' </summary>
        Public Property Connection() As SqlConnection
            Get
                Return _connection
            End Get
            Set(ByVal value As SqlConnection)
                _connection = value
            End Set
        End Property

        ''' <summary>
        ''' With False, DataAdapter.Fill adds the new rows. If the typed table defines a primary
        ''' key, rows with a matching key are refreshed in place instead of being duplicated.
        ''' </summary>
        Public Property ClearBeforeFill() As Boolean
            Get
                Return _clearBeforeFill
            End Get
            Set(ByVal value As Boolean)
                _clearBeforeFill = value
            End Set
        End Property

        ''' <summary>
        ''' Runs the procedure named after the table; names and values go in pairs ("@name", value).
        ''' Nothing is passed as NULL. Returns the number of rows loaded.
        ''' </summary>
        Protected Function FillFromProcedure(ByVal dataTable As DataTable, ByVal ParamArray parametri() As Object) As Integer
            ' The command text is the typed table's TableName, so the dataset's table name fixes
            ' which procedure is called. Renaming the table changes the procedure that runs.
            Dim cmd As New SqlCommand(dataTable.TableName, _connection)
            ' With CommandType.StoredProcedure, SqlClient binds parameters by name. Each pair's
            ' name must match a parameter of the procedure, and the order of the pairs does not
            ' matter.
            cmd.CommandType = CommandType.StoredProcedure
            ' The loop walks the pairs two items at a time. Six items give i = 0, 2 and 4, so
            ' three parameters. An odd trailing name is dropped: with three items the loop stops
            ' after i = 0. No items means no iterations and a call without arguments.
            For i As Integer = 0 To parametri.Length - 2 Step 2
                ' AddWithValue infers the SQL type from the .NET type: Boolean becomes bit,
                ' Integer int, String nvarchar and Date datetime. Value-type arguments are never
                ' Nothing, so only a String left as Nothing turns into NULL.
                cmd.Parameters.AddWithValue(CStr(parametri(i)), If(parametri(i + 1), DBNull.Value))
            Next
            ' Clearing happens before the connection is opened, so a failure after this point does
            ' not bring back the earlier rows.
            If _clearBeforeFill Then dataTable.Clear()
            ' The state is captured before Open, because after a successful Open it reads Open and
            ' the Finally could no longer tell that this call opened it.
            Dim daChiudere As Boolean = (_connection.State = ConnectionState.Closed)
            ' Open runs outside the Try, so if it throws, the Finally is not reached. In that case
            ' this call has nothing to close.
            If daChiudere Then _connection.Open()
            Try
                ' The adapter is disposed when the Using ends. The Return inside it still leaves
                ' through the Finally, so the connection is closed only after the rows are in the
                ' table.
                Using da As New SqlDataAdapter(cmd)
                    ' Fill returns the number of rows added or refreshed by this call, not the
                    ' table's total. With ClearBeforeFill False, the two can differ.
                    Return da.Fill(dataTable)
                End Using
            Finally
                ' This runs both on success and when the procedure fails, so a connection opened
                ' for one Fill is never left open after it.
                If daChiudere Then _connection.Close()
            End Try
        End Function
    End Class

    ''' <summary>
    ''' The Boolean travels as a bit parameter. Both False and True are sent as values and never
    ''' become NULL.
    ''' </summary>
    Public Class SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATETableAdapter
        Inherits MIVODORTableAdapterBase

        ''' <summary>
        ''' Fill is Overridable, so a derived adapter can change how the arguments are built while
        ''' still calling FillFromProcedure.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATEDataTable, ByVal suddividi_vendite As Boolean) As Integer
            Return FillFromProcedure(dataTable, "@suddividi_vendite", suddividi_vendite)
        End Function
    End Class

    ''' <summary>
    ''' filtra_giacenze is an Integer, so 0 reaches the procedure as the value 0, not as NULL.
    ''' </summary>
    Public Class SP_READ_GIACENZETableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_READ_GIACENZEDataTable, ByVal filtra_giacenze As Integer) As Integer
            Return FillFromProcedure(dataTable, "@filtra_giacenze", filtra_giacenze)
        End Function
    End Class

    ''' <summary>
    ''' With no pairs, the loop in FillFromProcedure is skipped and the procedure runs without
    ''' arguments.
    ''' </summary>
    Public Class SP_READ_ORDINETableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_READ_ORDINEDataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    ''' <summary>
    ''' This adapter takes no parameters, like SP_READ_ORDINE. Any selection of rows is made by the
    ''' procedure itself.
    ''' </summary>
    Public Class SP_GET_DDTTableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_GET_DDTDataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    ''' <summary>
    ''' contoAttivo always goes as an int. Either code left as Nothing goes as NULL, independently
    ''' of the other.
    ''' </summary>
    Public Class SP_GET_DDT_EMESSITableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_GET_DDT_EMESSIDataTable, ByVal contoAttivo As Integer, ByVal codiceOperatore As String, ByVal codicePostazione As String) As Integer
            Return FillFromProcedure(dataTable, "@contoAttivo", contoAttivo, "@codiceOperatore", codiceOperatore, "@codicePostazione", codicePostazione)
        End Function
    End Class

    ''' <summary>
    ''' This adapter uses the same three pairs, under the same names, as the DDT_EMESSI adapter. One
    ''' set of values can therefore fill both tables.
    ''' </summary>
    Public Class SP_GET_FATTURA_EMESSATableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_GET_FATTURA_EMESSADataTable, ByVal contoAttivo As Integer, ByVal codiceOperatore As String, ByVal codicePostazione As String) As Integer
            Return FillFromProcedure(dataTable, "@contoAttivo", contoAttivo, "@codiceOperatore", codiceOperatore, "@codicePostazione", codicePostazione)
        End Function
    End Class

    ''' <summary>
    ''' Only the procedure named by the table differs from the other two adapters that send
    ''' contoAttivo, codiceOperatore and codicePostazione.
    ''' </summary>
    Public Class SP_GET_CARTA_VALORI_EMESSATableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_GET_CARTA_VALORI_EMESSADataTable, ByVal contoAttivo As Integer, ByVal codiceOperatore As String, ByVal codicePostazione As String) As Integer
            Return FillFromProcedure(dataTable, "@contoAttivo", contoAttivo, "@codiceOperatore", codiceOperatore, "@codicePostazione", codicePostazione)
        End Function
    End Class

    ''' <summary>
    ''' There are no arguments. Only the table, its clearing and the connection handling apply.
    ''' </summary>
    Public Class SP_GET_U88_PATENTINOTableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_GET_U88_PATENTINODataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    ''' <summary>
    ''' This is the fourth adapter built on the contoAttivo, codiceOperatore and codicePostazione
    ''' triple. Each String that is Nothing becomes NULL on its own.
    ''' </summary>
    Public Class SP_GET_RICEVUTA_FISCALETableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_GET_RICEVUTA_FISCALEDataTable, ByVal contoAttivo As Integer, ByVal codiceOperatore As String, ByVal codicePostazione As String) As Integer
            Return FillFromProcedure(dataTable, "@contoAttivo", contoAttivo, "@codiceOperatore", codiceOperatore, "@codicePostazione", codicePostazione)
        End Function
    End Class

    ''' <summary>
    ''' This adapter takes no parameters, so one call loads the procedure's whole result.
    ''' </summary>
    Public Class SP_READ_FATTURA_DIFFERITATableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_READ_FATTURA_DIFFERITADataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    ''' <summary>
    ''' This adapter takes no parameters. The rows loaded are everything the procedure returns.
    ''' </summary>
    Public Class SP_READ_U88_DATAFAXTableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_READ_U88_DATAFAXDataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    ''' <summary>
    ''' The eight ORDINI adapters that follow differ only in their typed table, and therefore in the
    ''' procedure name taken from it.
    ''' </summary>
    Public Class SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONETableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONEDataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    Public Class SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONETableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONEDataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    Public Class SP_READ_ORDINI_ESTERNI_IN_EVASIONETableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_READ_ORDINI_ESTERNI_IN_EVASIONEDataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    Public Class SP_READ_ORDINI_ESTERNI_DA_SALDARETableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_READ_ORDINI_ESTERNI_DA_SALDAREDataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    ''' <summary>
    ''' The interni adapters mirror the esterni ones above, table for table.
    ''' </summary>
    Public Class SP_READ_ORDINI_INTERNI_IN_COMPILAZIONETableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_READ_ORDINI_INTERNI_IN_COMPILAZIONEDataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    Public Class SP_READ_ORDINI_INTERNI_IN_SPEDIZIONETableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_READ_ORDINI_INTERNI_IN_SPEDIZIONEDataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    Public Class SP_READ_ORDINI_INTERNI_IN_EVASIONETableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_READ_ORDINI_INTERNI_IN_EVASIONEDataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    Public Class SP_READ_ORDINI_INTERNI_DA_SALDARETableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_READ_ORDINI_INTERNI_DA_SALDAREDataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    ''' <summary>
    ''' Both dates are value types and are always sent. Only codOperatore or azienda can become
    ''' NULL, when left as Nothing.
    ''' </summary>
    Public Class SP_READ_OPERATORI_INGRESSIUSCITETableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_READ_OPERATORI_INGRESSIUSCITEDataTable, ByVal dataInizio As Date, ByVal dataFine As Date, ByVal codOperatore As String, ByVal azienda As String) As Integer
            Return FillFromProcedure(dataTable, "@dataInizio", dataInizio, "@dataFine", dataFine, "@codOperatore", codOperatore, "@azienda", azienda)
        End Function
    End Class

    ''' <summary>
    ''' dataInizio and dataFine go as datetime with their time part. Fill does not trim, check or
    ''' swap them, so the range reaches the procedure exactly as given.
    ''' </summary>
    Public Class SP_READ_FOR_FATTURAZIONE_BUONIPASTOTableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_READ_FOR_FATTURAZIONE_BUONIPASTODataTable, ByVal dataInizio As Date, ByVal dataFine As Date, ByVal codiceEmittente As String) As Integer
            Return FillFromProcedure(dataTable, "@dataInizio", dataInizio, "@dataFine", dataFine, "@codiceEmittente", codiceEmittente)
        End Function
    End Class

    ''' <summary>
    ''' There are two String pairs. Passing Nothing for either sends NULL for that one only.
    ''' </summary>
    Public Class SP_READ_MOVIMENTI_GIACENZETableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_READ_MOVIMENTI_GIACENZEDataTable, ByVal codProdotto As String, ByVal azienda As String) As Integer
            Return FillFromProcedure(dataTable, "@codProdotto", codProdotto, "@azienda", azienda)
        End Function
    End Class

    ''' <summary>
    ''' Each of the eight String filters is sent as its own pair. Any of them may be Nothing, and
    ''' each becomes NULL independently.
    ''' </summary>
    Public Class SP_REPORT_ANAGRAFICA_ARTICOLITableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_REPORT_ANAGRAFICA_ARTICOLIDataTable, ByVal codSettore As String, ByVal codGruppo As String, ByVal codCategoria As String, ByVal codProdotto As String, ByVal codFornitore As String, ByVal codReparto As String, ByVal codAliquotaIva As String, ByVal codMarca As String) As Integer
            Return FillFromProcedure(dataTable, "@codSettore", codSettore, "@codGruppo", codGruppo, "@codCategoria", codCategoria, "@codProdotto", codProdotto, "@codFornitore", codFornitore, "@codReparto", codReparto, "@codAliquotaIva", codAliquotaIva, "@codMarca", codMarca)
        End Function
    End Class

    ''' <summary>
    ''' This adapter takes the same eight filters, under the same names, as the ANAGRAFICA_ARTICOLI
    ''' adapter.
    ''' </summary>
    Public Class SP_REPORT_ANAGRAFICA_CONFEZIONITableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_REPORT_ANAGRAFICA_CONFEZIONIDataTable, ByVal codSettore As String, ByVal codGruppo As String, ByVal codCategoria As String, ByVal codProdotto As String, ByVal codFornitore As String, ByVal codReparto As String, ByVal codAliquotaIva As String, ByVal codMarca As String) As Integer
            Return FillFromProcedure(dataTable, "@codSettore", codSettore, "@codGruppo", codGruppo, "@codCategoria", codCategoria, "@codProdotto", codProdotto, "@codFornitore", codFornitore, "@codReparto", codReparto, "@codAliquotaIva", codAliquotaIva, "@codMarca", codMarca)
        End Function
    End Class

    ''' <summary>
    ''' The anagrafica adapters from here to ARTICOLI_EDICOLA take no arguments and fill the whole
    ''' list their procedure returns.
    ''' </summary>
    Public Class SP_REPORT_ANAGRAFICA_MARCHETableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_REPORT_ANAGRAFICA_MARCHEDataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    Public Class SP_REPORT_ANAGRAFICA_FORNITORITableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_REPORT_ANAGRAFICA_FORNITORIDataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    Public Class SP_REPORT_ANAGRAFICA_CATEGORIETableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_REPORT_ANAGRAFICA_CATEGORIEDataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    Public Class SP_REPORT_ANAGRAFICA_GRUPPITableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_REPORT_ANAGRAFICA_GRUPPIDataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    Public Class SP_REPORT_ANAGRAFICA_SETTORITableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_REPORT_ANAGRAFICA_SETTORIDataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    Public Class SP_REPORT_ANAGRAFICA_CLIENTITableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_REPORT_ANAGRAFICA_CLIENTIDataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    Public Class SP_REPORT_ANAGRAFICA_VETTORITableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_REPORT_ANAGRAFICA_VETTORIDataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    Public Class SP_REPORT_ANAGRAFICA_EMITTENTIBPTableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_REPORT_ANAGRAFICA_EMITTENTIBPDataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    ''' <summary>
    ''' BANCHE and AGENZIE each have their own adapter and typed table.
    ''' </summary>
    Public Class SP_REPORT_ANAGRAFICA_BANCHETableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_REPORT_ANAGRAFICA_BANCHEDataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    Public Class SP_REPORT_ANAGRAFICA_AGENZIETableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_REPORT_ANAGRAFICA_AGENZIEDataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    Public Class SP_REPORT_ANAGRAFICA_TURNITableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_REPORT_ANAGRAFICA_TURNIDataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    Public Class SP_REPORT_ANAGRAFICA_OPERATORITableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_REPORT_ANAGRAFICA_OPERATORIDataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    Public Class SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLATableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLADataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    ''' <summary>
    ''' This adapter takes no arguments and works like the ORDINE adapter, with its own table.
    ''' </summary>
    Public Class SP_READ_ORDINE_LOGISTATableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_READ_ORDINE_LOGISTADataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    ''' <summary>
    ''' Of the four values, the two Integers are never NULL. The two String bounds become NULL when
    ''' left as Nothing.
    ''' </summary>
    Public Class SP_REPORT_STAMPA_FIDELITYTableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_REPORT_STAMPA_FIDELITYDataTable, ByVal stampaFidelityDalCliente As String, ByVal stampaFidelityAlCliente As String, ByVal stampaFidelityNumero As Integer, ByVal stampaFidelityTipologia As Integer) As Integer
            Return FillFromProcedure(dataTable, "@stampaFidelityDalCliente", stampaFidelityDalCliente, "@stampaFidelityAlCliente", stampaFidelityAlCliente, "@stampaFidelityNumero", stampaFidelityNumero, "@stampaFidelityTipologia", stampaFidelityTipologia)
        End Function
    End Class

    ''' <summary>
    ''' The FILTRATE variant takes filtri_cliente as an Integer, which is never NULL. The plain
    ''' variant below takes codFidelity as a String instead.
    ''' </summary>
    Public Class SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATETableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATEDataTable, ByVal dataInizio As Date, ByVal dataFine As Date, ByVal codtipocliente As String, ByVal filtri_cliente As Integer) As Integer
            Return FillFromProcedure(dataTable, "@dataInizio", dataInizio, "@dataFine", dataFine, "@codtipocliente", codtipocliente, "@filtri_cliente", filtri_cliente)
        End Function
    End Class

    ''' <summary>
    ''' codFidelity is a String here, so it can become NULL, unlike the Integer filter of the
    ''' FILTRATE variant.
    ''' </summary>
    Public Class SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATETableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATEDataTable, ByVal dataInizio As Date, ByVal dataFine As Date, ByVal codtipocliente As String, ByVal codFidelity As String) As Integer
            Return FillFromProcedure(dataTable, "@dataInizio", dataInizio, "@dataFine", dataFine, "@codtipocliente", codtipocliente, "@codFidelity", codFidelity)
        End Function
    End Class

    ''' <summary>
    ''' This is the counterpart of the adapter above: codCliente replaces codtipocliente, and the
    ''' other three pairs keep their names.
    ''' </summary>
    Public Class SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATETableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATEDataTable, ByVal dataInizio As Date, ByVal dataFine As Date, ByVal codCliente As String, ByVal codFidelity As String) As Integer
            Return FillFromProcedure(dataTable, "@dataInizio", dataInizio, "@dataFine", dataFine, "@codCliente", codCliente, "@codFidelity", codFidelity)
        End Function
    End Class

    ''' <summary>
    ''' codCliente is paired here with the Integer filtri_cliente, as in the tipo-cliente FILTRATE
    ''' adapter.
    ''' </summary>
    Public Class SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATETableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATEDataTable, ByVal dataInizio As Date, ByVal dataFine As Date, ByVal codCliente As String, ByVal filtri_cliente As Integer) As Integer
            Return FillFromProcedure(dataTable, "@dataInizio", dataInizio, "@dataFine", dataFine, "@codCliente", codCliente, "@filtri_cliente", filtri_cliente)
        End Function
    End Class

    ''' <summary>
    ''' idImpronta is an Integer and is always sent, so 0 reaches the procedure as 0.
    ''' </summary>
    Public Class SP_STAT_VENDITE_WITH_FIDELITYTableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_STAT_VENDITE_WITH_FIDELITYDataTable, ByVal dataInizio As Date, ByVal dataFine As Date, ByVal codFidelity As String, ByVal idImpronta As Integer) As Integer
            Return FillFromProcedure(dataTable, "@dataInizio", dataInizio, "@dataFine", dataFine, "@codFidelity", codFidelity, "@idImpronta", idImpronta)
        End Function
    End Class

    ''' <summary>
    ''' This adapter sends the same four pairs, under the same names, as the BY_CLIENTE_WITH_DATE
    ''' adapter.
    ''' </summary>
    Public Class SP_STAT_FIDELITY_BY_CLIENTETableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_STAT_FIDELITY_BY_CLIENTEDataTable, ByVal dataInizio As Date, ByVal dataFine As Date, ByVal codCliente As String, ByVal codFidelity As String) As Integer
            Return FillFromProcedure(dataTable, "@dataInizio", dataInizio, "@dataFine", dataFine, "@codCliente", codCliente, "@codFidelity", codFidelity)
        End Function
    End Class

    ''' <summary>
    ''' There are five pairs. filtrato goes as bit and idImpronta as int, so neither can be NULL.
    ''' Only codFidelity can be.
    ''' </summary>
    Public Class SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTETableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTEDataTable, ByVal dataInizio As Date, ByVal dataFine As Date, ByVal codFidelity As String, ByVal filtrato As Boolean, ByVal idImpronta As Integer) As Integer
            Return FillFromProcedure(dataTable, "@dataInizio", dataInizio, "@dataFine", dataFine, "@codFidelity", codFidelity, "@filtrato", filtrato, "@idImpronta", idImpronta)
        End Function
    End Class

    ''' <summary>
    ''' suddivisePer is the only argument. It is a String, so Nothing sends NULL.
    ''' </summary>
    Public Class SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICATableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICADataTable, ByVal suddivisePer As String) As Integer
            Return FillFromProcedure(dataTable, "@suddivisePer", suddivisePer)
        End Function
    End Class

    ''' <summary>
    ''' This adapter takes the same single suddivisePer pair as the DINAMICA adapter above.
    ''' </summary>
    Public Class SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICATableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICADataTable, ByVal suddivisePer As String) As Integer
            Return FillFromProcedure(dataTable, "@suddivisePer", suddivisePer)
        End Function
    End Class

    ''' <summary>
    ''' The three ATTESTATO adapters take no arguments and differ only in their table, and so in
    ''' their procedure.
    ''' </summary>
    Public Class SP_READ_ATTESTATO_VENDITA_SEMPLIFICATOTableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_READ_ATTESTATO_VENDITA_SEMPLIFICATODataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    Public Class SP_READ_ATTESTATO_VENDITA_DETTAGLIATOTableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_READ_ATTESTATO_VENDITA_DETTAGLIATODataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

    Public Class SP_READ_ATTESTATO_VENDITA_GENERALETableAdapter
        Inherits MIVODORTableAdapterBase

        Public Overridable Function Fill(ByVal dataTable As MIVODORDataSet.SP_READ_ATTESTATO_VENDITA_GENERALEDataTable) As Integer
            Return FillFromProcedure(dataTable)
        End Function
    End Class

End Namespace
