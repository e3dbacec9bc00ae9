' Updates the prices of the packages linked to one article by running a stored procedure inside a
' transaction the caller already holds. The command is built on the shared _conn connection, so
' the caller must open the transaction on that connection, then commit or roll it back.
Imports LibreriaRegistratori
Imports ElriTor.Libreria_Impostazioni
Imports System.Data.SqlClient
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.ConversionePrezzi
Imports ElriTor.ConfigXML
Imports ElriTor.DataBase
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.GestioneErrori

Partial Public Class A030_ArticoliAnagrafica
    Inherits System.Windows.Forms.Form


#Region "Partial 10 variabili dichiarate"

#End Region

#Region "Partial 10 sub"

    Private Sub AggiornaPrezziConfezioniCollegate(ByVal codeArticle As String, ByVal trans As SqlTransaction)
        ' -- dichiarazioni
        Dim cmdSQL As SqlClient.SqlCommand = Nothing

        ' Errors are shown and then rethrown, so the caller can roll back its transaction.
        Try
            ' -- Inizializzo
            cmdSQL = _conn.CreateCommand
            ' Enlisting the command in trans is required while that connection has an open
            ' transaction, and it makes this update commit or roll back with the caller's other
            ' changes.
            cmdSQL.Transaction = trans

            ' -- aggiornamento prezzi confezioni collegate
            cmdSQL.CommandText = "SP_AGGIORNA_PREZZI_CONFEZIONI_COLLEGATE"
            cmdSQL.CommandType = CommandType.StoredProcedure
            cmdSQL.Parameters.Clear()
            AddParameter(cmdSQL, "@codarticolo", ParameterDirection.Input, codeArticle, SqlDbType.NChar, 16)
            ' The operation date is the current local time, sent as SmallDateTime, which keeps
            ' only minute precision.
            AddParameter(cmdSQL, "@dataoperazione", ParameterDirection.Input, Now, SqlDbType.SmallDateTime, 0)
            cmdSQL.ExecuteNonQuery()

        Catch ex As Exception
            ' ''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' GESTIONE ERRORE
            ' ''''''''''''''''''''''''''''''''''''''''''''''''''''''
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Throw

        End Try
    End Sub

#End Region

End Class
