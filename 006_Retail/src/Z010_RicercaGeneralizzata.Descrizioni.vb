' Part of the search form: it makes a left click on a grid row header select just that row, and it
' looks up values by code in the Retail database through stored procedures. Most lookups open
' their own connection from GetStringConnection(Values.Applicativo.Retail) and pass the code as
' @code. They then read either one output parameter or the rows of a data reader that fill a
' Values object, and hand the connection to CheckConnection in a Finally block. The three quantity
' lookups instead reuse the form field _conn, so that field must be closed between calls. Error
' handling differs by method: the output-parameter lookups let exceptions reach the caller, the
' reader lookups report through MSG_ERR and return what they had filled, and the backup lookup
' logs and rethrows.
Imports System.Data.SqlClient
Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneDB
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports System.Drawing.Printing

Partial Public Class Z010_RicercaGeneralizzata
    Inherits System.Windows.Forms.Form


    'Dichiarazioni Private

    Private Sub _gridData_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridData.MouseUp
        ' An IndexOutOfRangeException thrown inside the block is caught and ignored, so the click
        ' has no further effect from the point where it was raised.
        Try
            ' HitTest turns the mouse coordinates into the grid region under the pointer and, for
            ' row areas, the row index.
            Dim myHit As DataGrid.HitTestInfo = _gridData.HitTest(e.X, e.Y)

            ' The selection changes only for a left click on a row header. Clicks on cells, on
            ' column headers or with another button leave the selection as it is.
            If ((e.Button = MouseButtons.Left) And (myHit.Type = DataGrid.HitTestType.RowHeader)) Then
                ' The upper bound is the last row index of the bound list taken from the
                ' BindingContext, so it tracks the DataSource and DataMember the grid shows now.
                For i As Integer = 0 To _gridData.BindingContext(_gridData.DataSource, _gridData.DataMember).Count - 1
                    ' Every row is unselected first, so the clicked row is the only one left
                    ' selected afterwards.
                    _gridData.UnSelect(i)
                Next i

                ' The current row is moved before the row is highlighted, so the binding position
                ' and the highlight point to the same row. For example, a click on the header of
                ' row 3 sets CurrentRowIndex to 3 and then selects row 3.
                _gridData.CurrentRowIndex = myHit.Row
                _gridData.Select(myHit.Row)
            End If
        Catch ex As IndexOutOfRangeException
        End Try

    End Sub

    ''' <summary>
    ''' Looks up one text value by code through an output parameter. Each call opens its own
    ''' connection. Errors from Open or ExecuteNonQuery reach the caller, because there is no Catch
    ''' here.
    ''' </summary>
    Private Function GetMarcaByCode(ByVal code As String) As String
        ' The connection is local to each call, so every lookup uses a separate physical call to
        ' the server.
        Dim myconn As SqlConnection = Nothing
        Dim myCmd As SqlClient.SqlCommand
        Dim myValue As SqlClient.SqlParameter = New SqlClient.SqlParameter

        If IsNothing(myconn) Then
            myconn = New SqlClient.SqlConnection
        End If

        myconn.ConnectionString = GetStringConnection(Values.Applicativo.Retail)
        ' Open runs before the Try, so a failed Open skips the Finally and the exception goes
        ' straight to the caller.
        myconn.Open()

        myCmd = myconn.CreateCommand

        'TIPO OPERAZIONE DA ESEGUIRE
        Try
        With myCmd
            .CommandText = "SP_SELECT_MARCA_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure

            .Parameters.Add(New SqlClient.SqlParameter("@code", code))

            ' The output parameter is a VarChar of size 50, so a longer value from the procedure
            ' comes back cut to 50 characters.
            With myValue
                .Direction = ParameterDirection.Output
                .ParameterName = "@value"
                .SqlDbType = SqlDbType.VarChar
                .Size = 50
                .Value = ""
            End With

            .Parameters.Add(myValue)
        End With

        myCmd.ExecuteNonQuery()

        Finally
        ' CheckConnection is reached only when the connection is still open after the call.
        If myconn.State = ConnectionState.Open Then CheckConnection(myconn)
        End Try

        ' The returned Object is converted to String. If the procedure leaves @value NULL, the
        ' value is DBNull and the conversion raises an error for the caller.
        Return myValue.Value
    End Function
    Private Function GetCategoriaByCode(ByVal code As String) As String
        Dim myconn As SqlConnection = Nothing
        Dim myCmd As SqlClient.SqlCommand
        Dim myValue As SqlClient.SqlParameter = New SqlClient.SqlParameter

        If IsNothing(myconn) Then
            myconn = New SqlClient.SqlConnection
        End If

        myconn.ConnectionString = GetStringConnection(Values.Applicativo.Retail)
        myconn.Open()

        myCmd = myconn.CreateCommand

        'TIPO OPERAZIONE DA ESEGUIRE
        Try
        With myCmd
            .CommandText = "SP_SELECT_CATEGORIA_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure

            .Parameters.Add(New SqlClient.SqlParameter("@code", code))

            With myValue
                .Direction = ParameterDirection.Output
                .ParameterName = "@value"
                .SqlDbType = SqlDbType.VarChar
                .Size = 50
                .Value = ""
            End With

            .Parameters.Add(myValue)
        End With

        myCmd.ExecuteNonQuery()

        Finally
        If myconn.State = ConnectionState.Open Then CheckConnection(myconn)
        End Try

        Return myValue.Value

    End Function
    ''' <summary>
    ''' Same single-value pattern, here for groups. The result is at most 50 characters because of
    ''' the output size.
    ''' </summary>
    Private Function GetGruppoByCode(ByVal code As String) As String
        Dim myconn As SqlConnection = Nothing
        Dim myCmd As SqlClient.SqlCommand
        Dim myValue As SqlClient.SqlParameter = New SqlClient.SqlParameter

        If IsNothing(myconn) Then
            myconn = New SqlClient.SqlConnection
        End If

        myconn.ConnectionString = GetStringConnection(Values.Applicativo.Retail)
        myconn.Open()

        myCmd = myconn.CreateCommand

        'TIPO OPERAZIONE DA ESEGUIRE
        Try
        With myCmd
            .CommandText = "SP_SELECT_GRUPPO_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure

            .Parameters.Add(New SqlClient.SqlParameter("@code", code))

            With myValue
                .Direction = ParameterDirection.Output
                .ParameterName = "@value"
                .SqlDbType = SqlDbType.VarChar
                .Size = 50
                .Value = ""
            End With

            .Parameters.Add(myValue)
        End With

        myCmd.ExecuteNonQuery()

        Finally
        If myconn.State = ConnectionState.Open Then CheckConnection(myconn)
        End Try

        Return myValue.Value
    End Function
    ''' <summary>
    ''' Same single-value pattern for a municipality. GetFullFornitoreByCode calls it while its own
    ''' reader is still open, which works because this method opens a separate connection.
    ''' </summary>
    Private Function GetComuneByCode(ByVal code As String) As String
        Dim myconn As SqlConnection = Nothing
        Dim myCmd As SqlClient.SqlCommand
        Dim myValue As SqlClient.SqlParameter = New SqlClient.SqlParameter

        If IsNothing(myconn) Then
            myconn = New SqlClient.SqlConnection
        End If

        myconn.ConnectionString = GetStringConnection(Values.Applicativo.Retail)
        myconn.Open()

        myCmd = myconn.CreateCommand

        'TIPO OPERAZIONE DA ESEGUIRE
        Try
        With myCmd
            .CommandText = "SP_SELECT_COMUNE_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure

            .Parameters.Add(New SqlClient.SqlParameter("@code", code))

            With myValue
                .Direction = ParameterDirection.Output
                .ParameterName = "@value"
                .SqlDbType = SqlDbType.VarChar
                .Size = 50
                .Value = ""
            End With

            .Parameters.Add(myValue)
        End With

        myCmd.ExecuteNonQuery()

        Finally
        If myconn.State = ConnectionState.Open Then CheckConnection(myconn)
        End Try

        Return myValue.Value
    End Function
    Private Function GetComune_Dati_ByCode(ByVal code As String, ByVal tipo As Integer) As String
        Dim myconn As SqlConnection = Nothing
        Dim myCmd As SqlClient.SqlCommand
        Dim myValue As SqlClient.SqlParameter = New SqlClient.SqlParameter

        If IsNothing(myconn) Then
            myconn = New SqlClient.SqlConnection
        End If

        myconn.ConnectionString = GetStringConnection(Values.Applicativo.Retail)
        myconn.Open()

        myCmd = myconn.CreateCommand

        'TIPO OPERAZIONE DA ESEGUIRE
        Try
        With myCmd
            .CommandText = "SP_SELECT_DATI_COMUNE_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure

            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            ' @tipo is passed as an Integer. The code never checks its range, so the procedure
            ' alone decides what each value means.
            .Parameters.Add(New SqlClient.SqlParameter("@tipo", tipo))

            With myValue
                .Direction = ParameterDirection.Output
                .ParameterName = "@value"
                .SqlDbType = SqlDbType.VarChar
                ' The output size here is 5, not 50, so any result is cut to at most 5 characters.
                .Size = 5
                .Value = ""
            End With

            .Parameters.Add(myValue)
        End With

        myCmd.ExecuteNonQuery()

        Finally
        If myconn.State = ConnectionState.Open Then CheckConnection(myconn)
        End Try

        Return myValue.Value
    End Function
    ''' <summary>
    ''' Same single-value pattern for a payment type. GetFullFornitoreByCode uses it to turn
    ''' CODICEPAGAMENTO into its text.
    ''' </summary>
    Private Function GetTipologiaPagamentoByCode(ByVal code As String) As String
        Dim myconn As SqlConnection = Nothing
        Dim myCmd As SqlClient.SqlCommand
        Dim myValue As SqlClient.SqlParameter = New SqlClient.SqlParameter

        If IsNothing(myconn) Then
            myconn = New SqlClient.SqlConnection
        End If

        myconn.ConnectionString = GetStringConnection(Values.Applicativo.Retail)
        myconn.Open()

        myCmd = myconn.CreateCommand

        'TIPO OPERAZIONE DA ESEGUIRE
        Try
        With myCmd
            .CommandText = "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE"
            .CommandType = CommandType.StoredProcedure

            .Parameters.Add(New SqlClient.SqlParameter("@code", code))

            With myValue
                .Direction = ParameterDirection.Output
                .ParameterName = "@value"
                .SqlDbType = SqlDbType.VarChar
                .Size = 50
                .Value = ""
            End With

            .Parameters.Add(myValue)
        End With

        myCmd.ExecuteNonQuery()

        Finally
        If myconn.State = ConnectionState.Open Then CheckConnection(myconn)
        End Try

        Return myValue.Value
    End Function
    ''' <summary>
    ''' Builds a full supplier record from one reader row. Columns that hold codes, such as the
    ''' municipality, payment type, bank and agency codes, are resolved through other lookup methods
    ''' while the reader is still open.
    ''' </summary>
    Private Function GetFullFornitoreByCode(ByVal code As String) As Values.Fornitore
        Dim myconn As SqlConnection = Nothing
        Dim myCmd As SqlClient.SqlCommand
        Dim myReader As SqlClient.SqlDataReader
        Dim myFornitore As New Values.Fornitore

        Try

            If IsNothing(myconn) Then
                myconn = New SqlClient.SqlConnection
            End If

            myconn.ConnectionString = GetStringConnection(Values.Applicativo.Retail)
            myconn.Open()

            myCmd = myconn.CreateCommand

            'TIPO OPERAZIONE DA ESEGUIRE
            With myCmd
                .CommandText = "SP_SELECT_FULL_FORNITORE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            End With

            ' The reader keeps myconn busy until Close, so every nested lookup in the loop has to
            ' use its own connection.
            myReader = myCmd.ExecuteReader

            ' If several rows come back, each one overwrites the fields and the last row wins. If
            ' no row comes back, the object keeps its defaults and Codice is not set.
            While (myReader.Read())

                myFornitore.Codice = code
                myFornitore.Denominazione = myReader("DENOMINAZIONE")
                myFornitore.Via = myReader("VIA")
                ' The stored municipality code is replaced by the text that GetComuneByCode
                ' returns. An error there lands in this method's Catch.
                myFornitore.Comune = GetComuneByCode(myReader("CODICECOMUNE"))
                myFornitore.Telefono = myReader("TELEFONO")
                myFornitore.TipologiaPagamento = GetTipologiaPagamentoByCode(myReader("CODICEPAGAMENTO"))
                myFornitore.Fax = myReader("FAX")
                myFornitore.Cellulare = myReader("NUMEROCELLULARE")
                myFornitore.Mail = myReader("INDIRIZZOMAIL")
                myFornitore.CodiceFiscale = myReader("CODICEFISCALE")
                myFornitore.PIVA = myReader("PIVA")
                myFornitore.NomeBreve = myReader("NOMEBREVE")
                myFornitore.cognome = myReader("COGNOME")
                myFornitore.nome = myReader("NOME")
                myFornitore.contocorrente = myReader("CONTOCORRENTE")
                myFornitore.cin = myReader("CIN")
                myFornitore.banca = GetBancaByCode(myReader("CODBANCA"))
                myFornitore.agenzia = GetAgenziaByCode(myReader("CODAGENZIA"))
                myFornitore.frazione = myReader("FRAZIONE")
                myFornitore.abi = myReader("ABI")
                myFornitore.cab = myReader("CAB")
                myFornitore.bban = myReader("BBAN")
                myFornitore.iban = myReader("IBAN")
                myFornitore.web = myReader("WEB")
            End While

            myReader.Close()

        Catch ex As Exception
            ' The error is shown to the user and not rethrown, so the caller still gets
            ' myFornitore with whatever fields were set before the failure.
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        Finally
            ' This runs on both the success path and the error path. On the error path the reader
            ' has not been closed by the line above.
            CheckConnection(myconn)
        End Try

        Return myFornitore
    End Function
    ''' <summary>
    ''' Reads one category row into a Values.Categoria. The loop rules, error reporting and partial
    ''' result on failure are the same as in GetFullFornitoreByCode.
    ''' </summary>
    Private Function GetFullCategoriaByCode(ByVal code As String) As Values.Categoria
        Dim myconn As SqlConnection = Nothing
        Dim myCmd As SqlClient.SqlCommand
        Dim myReader As SqlClient.SqlDataReader
        Dim myCategoria As New Values.Categoria

        Try

            If IsNothing(myconn) Then
                myconn = New SqlClient.SqlConnection
            End If

            myconn.ConnectionString = GetStringConnection(Values.Applicativo.Retail)
            myconn.Open()

            myCmd = myconn.CreateCommand

            'TIPO OPERAZIONE DA ESEGUIRE
            With myCmd
                .CommandText = "SP_SELECT_CATEGORIA_BYCODE"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            End With

            myReader = myCmd.ExecuteReader

            While (myReader.Read())

                myCategoria.Codice = code
                myCategoria.Denominazione = myReader("DENOMINAZIONE")
                ' Aliquota, Agio and repartocassa are copied from the reader without any
                ' conversion, so their types come from what the procedure returns.
                myCategoria.Aliquota = myReader("ALIQUOTA")
                myCategoria.Agio = myReader("AGIO")
                myCategoria.repartocassa = myReader("REPARTOCASSA")
            End While

            myReader.Close()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        Finally
            CheckConnection(myconn)
        End Try

        Return myCategoria
    End Function
    ''' <summary>
    ''' No return type is declared, so the function returns Object: an empty String when the agio is
    ''' zero, otherwise the value from the Float output parameter.
    ''' </summary>
    Private Function GetAgioForCategoriaByCode(ByVal code As String)
        Dim myconn As SqlConnection = Nothing
        Dim myCmd As SqlClient.SqlCommand
        Dim myValue As SqlClient.SqlParameter = New SqlClient.SqlParameter

        If IsNothing(myconn) Then
            myconn = New SqlClient.SqlConnection
        End If

        myconn.ConnectionString = GetStringConnection(Values.Applicativo.Retail)
        myconn.Open()

        myCmd = myconn.CreateCommand

        'TIPO OPERAZIONE DA ESEGUIRE
        With myValue
            .ParameterName = "@agio"
            .Direction = ParameterDirection.Output
            .SqlDbType = SqlDbType.Float
            .Value = 0
        End With

        Try
        With myCmd
            .CommandText = "SP_SELECT_AGIOFORCATEGORIA_BYCODE"
            .CommandType = CommandType.StoredProcedure

            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            .Parameters.Add(myValue)
        End With

        myCmd.ExecuteNonQuery()

        Finally
        If myconn.State = ConnectionState.Open Then CheckConnection(myconn)
        End Try

        ' With a returned agio of 0 the caller gets "". With 2.5 the caller gets 2.5 as a boxed
        ' Double. Callers therefore have to handle both a String and a number.
        If IsNothing(myValue.Value) Or myValue.Value = 0 Then
            Return ""
        Else
            Return myValue.Value
        End If

    End Function
    ''' <summary>
    ''' Takes no argument: the code comes from the form field _codeItemSelected, so that field must
    ''' be set before the call.
    ''' </summary>
    Private Function GetBackukpDbByCode() As Values.BackupDb
        Dim myconn As SqlConnection = Nothing
        Dim myCmd As SqlCommand = Nothing
        Dim myReader As SqlClient.SqlDataReader
        Dim myBackupDb As New Values.BackupDb

        Try
            If IsNothing(myconn) Then
                myconn = New SqlClient.SqlConnection
            End If

            myconn.ConnectionString = GetStringConnection(Values.Applicativo.Retail)
            myconn.Open()

            myCmd = myconn.CreateCommand

            'TIPO OPERAZIONE DA ESEGUIRE
            With myCmd
                .CommandText = "SP_GET_BACKUPDB_BY_CODE"
                .CommandType = CommandType.StoredProcedure

                ' AddParameter sends the code as NChar(16), the same type the quantity lookups use
                ' for article codes.
                AddParameter(myCmd, "@code", ParameterDirection.Input, _codeItemSelected, SqlDbType.NChar, 16)
            End With

            myReader = myCmd.ExecuteReader

            While (myReader.Read())
                myBackupDb.Codice = _codeItemSelected
                ' Each column goes through ToString, so a NULL column becomes an empty string
                ' instead of raising a conversion error.
                myBackupDb.Periodicita = myReader("PERIODICITA").ToString
                myBackupDb.Tipologia = myReader("TIPOLOGIA").ToString
                myBackupDb.ggCreazione = myReader("GGCREAZIONE").ToString
                myBackupDb.mmCreazione = myReader("MMCREAZIONE").ToString
                myBackupDb.aaCreazione = myReader("AACREAZIONE").ToString
                myBackupDb.CodOperatore = myReader("CODOPERATORE").ToString
                myBackupDb.CodAzienda = myReader("CODAZIENDA").ToString
            End While

            myReader.Close()

        Catch ex As Exception
            ' Unlike the other reader lookups, this one logs the error without showing it and then
            ' rethrows, so the caller must handle the failure.
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Throw ex
        Finally
            CheckConnection(myconn)
        End Try

        Return myBackupDb
    End Function
    ''' <summary>
    ''' Reads one group row into a Values.Gruppo, even though the local variable is named
    ''' myCategoria. Only Codice, Denominazione and Settore are filled.
    ''' </summary>
    Private Function GetFullGruppoByCode(ByVal code As String) As Values.Gruppo
        Dim myconn As SqlConnection = Nothing
        Dim myCmd As SqlClient.SqlCommand
        Dim myReader As SqlClient.SqlDataReader
        Dim myCategoria As New Values.Gruppo

        Try

            If IsNothing(myconn) Then
                myconn = New SqlClient.SqlConnection
            End If

            myconn.ConnectionString = GetStringConnection(Values.Applicativo.Retail)
            myconn.Open()

            myCmd = myconn.CreateCommand

            'TIPO OPERAZIONE DA ESEGUIRE
            With myCmd
                .CommandText = "SP_SELECT_GRUPPO_BYCODE"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            End With

            myReader = myCmd.ExecuteReader

            While (myReader.Read())

                myCategoria.Codice = code
                myCategoria.Denominazione = myReader("DENOMINAZIONE")
                myCategoria.Settore = myReader("SETTORE")

            End While

            myReader.Close()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        Finally
            CheckConnection(myconn)
        End Try

        Return myCategoria
    End Function
    ''' <summary>
    ''' Same single-value pattern as the other …ByCode lookups. It returns only the supplier's short
    ''' text; GetFullFornitoreByCode returns the whole record.
    ''' </summary>
    Private Function GetFornitoreByCode(ByVal code As String) As String
        Dim myconn As SqlConnection = Nothing
        Dim myCmd As SqlClient.SqlCommand
        Dim myValue As SqlClient.SqlParameter = New SqlClient.SqlParameter

        If IsNothing(myconn) Then
            myconn = New SqlClient.SqlConnection
        End If

        myconn.ConnectionString = GetStringConnection(Values.Applicativo.Retail)
        myconn.Open()

        myCmd = myconn.CreateCommand

        'TIPO OPERAZIONE DA ESEGUIRE
        Try
        With myCmd
            .CommandText = "SP_SELECT_FORNITORE_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure

            .Parameters.Add(New SqlClient.SqlParameter("@code", code))

            With myValue
                .Direction = ParameterDirection.Output
                .ParameterName = "@value"
                .SqlDbType = SqlDbType.VarChar
                .Size = 50
                .Value = ""
            End With

            .Parameters.Add(myValue)
        End With

        myCmd.ExecuteNonQuery()

        Finally
        If myconn.State = ConnectionState.Open Then CheckConnection(myconn)
        End Try

        Return myValue.Value
    End Function

    Private Function GetGiacenzaArticoloInConfezioni(ByVal code As String) As Double
        Dim myCmd As SqlClient.SqlCommand
        Dim myValueQta As SqlClient.SqlParameter
        Dim myQta As Double
        Dim ex As Exception

        Try

            ' _conn is a form-level field shared with the other quantity lookups. Its
            ' ConnectionString can only be assigned while it is closed, so it must not still be
            ' open from an earlier call.
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If

            _conn.ConnectionString = GetStringConnection(Values.Applicativo.Retail)
            _conn.Open()

            myCmd = _conn.CreateCommand

            'TIPO OPERAZIONE DA ESEGUIRE
            With myCmd
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_GETQUANTITAINGIACENZA_INCONFEZIONE_BYCODEARTICOLO"

                Call AddParameter(myCmd, "@code", ParameterDirection.Input, code, _
                          SqlDbType.NChar, 16)

                ' @qta is declared Float with size 0, since a fixed-size numeric type needs no
                ' length, and it starts at 0.
                myValueQta = AddParameter(myCmd, "@qta", ParameterDirection.Output, 0, _
                          SqlDbType.Float, 0)

                .ExecuteNonQuery()

            End With

            ' A NULL @qta comes back as DBNull and fails the conversion to Double. That failure is
            ' caught below, so the function shows the error and returns 0.
            myQta = myValueQta.Value

            ' The Return sits inside the Try, so CheckConnection in the Finally still runs before
            ' the value reaches the caller.
            Return myQta

        Catch ex

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        Finally
            CheckConnection(_conn)

        End Try
    End Function
    ''' <summary>
    ''' Same pattern and same error result of 0 as GetGiacenzaArticoloInConfezioni. It calls the
    ''' procedure that totals the article's items held in packages.
    ''' </summary>
    Private Function GetTotaleArticoliInConfezioni(ByVal code As String) As Double
        Dim myCmd As SqlClient.SqlCommand
        Dim myValueQta As SqlClient.SqlParameter
        Dim myQta As Double
        Dim ex As Exception

        Try

            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If

            _conn.ConnectionString = GetStringConnection(Values.Applicativo.Retail)
            _conn.Open()

            myCmd = _conn.CreateCommand

            'TIPO OPERAZIONE DA ESEGUIRE
            With myCmd
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_GET_TOTARTICOLI_INCONFEZIONI_BYCODEARTICOLO"

                Call AddParameter(myCmd, "@code", ParameterDirection.Input, code, _
                          SqlDbType.NChar, 16)

                myValueQta = AddParameter(myCmd, "@qta", ParameterDirection.Output, 0, _
                          SqlDbType.Float, 0)

                .ExecuteNonQuery()

            End With

            myQta = myValueQta.Value

            Return myQta

        Catch ex

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        Finally
            CheckConnection(_conn)

        End Try
    End Function
    ''' <summary>
    ''' Same pattern as the two methods above, for the article's plain stock quantity. Because all
    ''' three share _conn, each call must finish before the next one starts.
    ''' </summary>
    Private Function GetGiacenzaArticolo(ByVal code As String) As Double
        Dim myCmd As SqlClient.SqlCommand
        Dim myValueQta As SqlClient.SqlParameter
        Dim myQta As Double
        Dim ex As Exception

        Try

            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If

            _conn.ConnectionString = GetStringConnection(Values.Applicativo.Retail)
            _conn.Open()

            myCmd = _conn.CreateCommand

            'TIPO OPERAZIONE DA ESEGUIRE
            With myCmd
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_GETQUANTITAINGIACENZA_BYCODEARTICOLO"

                Call AddParameter(myCmd, "@code", ParameterDirection.Input, code, _
                          SqlDbType.NChar, 16)

                myValueQta = AddParameter(myCmd, "@qta", ParameterDirection.Output, 0, _
                          SqlDbType.Float, 0)

                .ExecuteNonQuery()

            End With

            myQta = myValueQta.Value

            Return myQta

        Catch ex

            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        Finally
            CheckConnection(_conn)

        End Try
    End Function

End Class
