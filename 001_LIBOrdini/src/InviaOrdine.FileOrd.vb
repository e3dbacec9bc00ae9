Option Explicit On
Imports System.Data.SqlClient
Imports ElriTor
Imports ElriTor.Values

Partial Public Class InviaOrdine

    ''' <summary>
    ''' Writes the body of the .ord file: one fixed-width line (WriteRiga) for each line of the
    ''' order, read into the RIGHE_ORDINE table. The first line also gives the order number and
    ''' date that the mail's subject and body show.
    ''' </summary>
    Private Sub WriteFileOrd(ByRef errCode As Short)
        Dim conTransaction As SqlConnection = Nothing
        Dim cmdTransaction As SqlCommand = Nothing
        Try
            If IsNothing(conTransaction) Then conTransaction = New SqlConnection
            conTransaction.ConnectionString = getStringConnection(Values.Applicativo.Server)
            conTransaction.Open()
            cmdTransaction = conTransaction.CreateCommand
            With cmdTransaction
                .CommandText = "SP_SELECT_RIGHE_ORDINE_BY_CODEORDINE"
                .CommandType = CommandType.StoredProcedure
            End With
            AddParameter(cmdTransaction, "@codiceOrdine", ParameterDirection.Input, _codiceOrdine, SqlDbType.NChar, 16)
            AddParameter(cmdTransaction, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            _da = New SqlDataAdapter(cmdTransaction)
            If _ds.Tables.Contains(RIGHEORDINE) Then _ds.Tables(RIGHEORDINE).Clear()
            _da.Fill(_ds, RIGHEORDINE)

            ' Each row overwrites the same _structOrdineSpedito fields before WriteRiga writes
            ' them out, so all fields must be set before the call. After the loop the struct holds
            ' the last row. With no rows, WriteRiga is never called and errCode keeps its incoming
            ' value.
            For Each row As DataRow In _ds.Tables(RIGHEORDINE).Rows
                _structOrdineSpedito.NumeroOrdine = row("NUMEROORDINE").ToString
                _structOrdineSpedito.CodAzienda = row("CODAZIENDA").ToString
                _structOrdineSpedito.CodOperatore = row("CODOPERATORE").ToString
                ' CBool, CDate and CDbl throw on a DBNull column, which sends control to the
                ' Catch. Lines already written stay written.
                _structOrdineSpedito.Stato = CBool(row("STATO"))
                _structOrdineSpedito.DataOrdine = CDate(row("DATAORDINE"))
                _structOrdineSpedito.CodArticolo = row("CODARTICOLO").ToString
                _structOrdineSpedito.Qta = CDbl(row("QUANTITA"))
                WriteRiga(errCode)
                ' Any nonzero errCode converts to True here, so any code WriteRiga sets stops the
                ' remaining lines.
                If errCode Then Exit For
            Next
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            ' The exception path reports -1, whatever WriteRiga had set.
            errCode = -1
        Finally
            ' Runs on both the success and the failure path, so the connection opened above is
            ' always handed to CheckConnection.
            CheckConnection(conTransaction)
        End Try
    End Sub

End Class
