' Runs two stored procedures for detailed deferred invoicing, each on its own connection built
' from the shared connection string. The first sends company code, date range, client code and a
' decimal count, and reads nothing back. The second reads a result set into a named DataTable and
' returns it. Both close their connection in Finally and pass any error on to the caller.
Imports System.Data.SqlClient
Imports LibreriaRegistratori
Imports ElriTor

Partial Public Class A131_FatturazioneDifferita
    Inherits System.Windows.Forms.Form

        Private Sub fatturaAutomatica_ExecSpPreGetFatturaDettagliata(ByVal codazienda As String, _
                                               ByVal dataInizioRicerca As Date, _
                                               ByVal dataFineRicerca As Date, _
                                               ByVal codcliente As String)
            Dim cn As New SqlConnection
            Dim cmd As SqlCommand = Nothing
            Try
                cn.ConnectionString = ElriTor.GestioneDB.getStringConnection
                cn.Open()
                cmd = cn.CreateCommand
                With cmd
                    ' A timeout of zero makes the command wait without limit, so a long run of the
                    ' procedure is not cut off.
                    .CommandTimeout = 0
                    .CommandText = "SP_PRE_GET_STAMPA_FATTURA_DIFFERITA_DETTAGLIATA"
                    .CommandType = CommandType.StoredProcedure
                End With
                AddParameter(cmd, "@codazienda", ParameterDirection.Input, codazienda, SqlDbType.NChar, 3)
                ' SmallDateTime keeps only whole minutes and a narrower range than Date, so a date
                ' outside that range fails when the command runs.
                AddParameter(cmd, "@dataInizioRicerca", ParameterDirection.Input, dataInizioRicerca, SqlDbType.SmallDateTime)
                AddParameter(cmd, "@dataFineRicerca", ParameterDirection.Input, dataFineRicerca, SqlDbType.SmallDateTime)
                AddParameter(cmd, "@codcliente", ParameterDirection.Input, codcliente, SqlDbType.NChar, 16)
                ' With the price precision setting on this gives 4, and with it off 2; IIf returns
                ' Object, which is converted here to Integer for the TinyInt parameter.
                Dim decimali As Integer = IIf(Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo, 4, 2)
                AddParameter(cmd, "@decimali", ParameterDirection.Input, decimali, SqlDbType.TinyInt)
                cmd.ExecuteNonQuery()
                cmd = Nothing
            Catch ex As Exception
                Throw ex
            Finally
                ' The state check skips Close when Open itself failed, and the caught error still
                ' reaches the caller.
                If cn.State = ConnectionState.Open Then cn.Close()
            End Try
        End Sub

        Private Function fatturaAutomatica_GetDatiForFatturaDettagliata(ByVal codazienda As String, _
                                                                     ByVal dataInizioRicerca As Date, _
                                                                     ByVal dataFineRicerca As Date, _
                                                                     ByVal codcliente As String) As DataTable
            Dim cn As New SqlConnection
            Dim cmd As SqlCommand = Nothing
            Dim DA As SqlDataAdapter = Nothing
            ' The table is created before the Try, so a run with no rows still returns an empty
            ' table named RPT_FATTURADETTAGLIATA.
            Dim DT As New DataTable("RPT_FATTURADETTAGLIATA")
            Try
                cn.ConnectionString = ElriTor.GestioneDB.getStringConnection
                cn.Open()
                cmd = cn.CreateCommand
                With cmd
                    .CommandTimeout = 0
                    .CommandText = "SP_READ_FATTURA_DIFFERITA"
                    .CommandType = CommandType.StoredProcedure
                End With

                DA = New SqlClient.SqlDataAdapter(cmd)
                ' Fill finds the connection already open and leaves it open, so the Finally block
                ' closes it.
                DA.Fill(DT)
            Catch ex As Exception
                Throw ex
            Finally
                If cn.State = ConnectionState.Open Then cn.Close()
            End Try
            Return DT
        End Function

End Class
