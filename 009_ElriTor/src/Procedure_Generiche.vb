' Wraps one stored procedure that decides whether a discount is acceptable on a total, and returns
' its answer as a Boolean.
Imports System.Data.SqlClient

Public Module Procedure_Generiche

    ''' <summary>
    ''' Asks the procedure whether sconto is acceptable for totaleNonScontato on account
    ''' contoAttivo, also passing the current operator code and workstation from global settings.
    ''' Amounts are sent as decimal(18,9). The result stays False unless the procedure sets the
    ''' output bit to true, and exceptions are rethrown after the connection is destroyed.
    ''' </summary>
    Public Function PG_SP_SELECT_IS_SCONTO_OK_SU_TOTALE_PER_ART_ESENTI_BY_IDCONTO(ByVal contoAttivo As Long, _
                                                                                   ByVal totaleNonScontato As Decimal, _
                                                                                   ByVal sconto As Decimal) As Boolean
        PG_SP_SELECT_IS_SCONTO_OK_SU_TOTALE_PER_ART_ESENTI_BY_IDCONTO = False

        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = getStringConnection(Applicativo.Retail)
            cn.Open()

            Dim par(5) As SqlParameter
            par(0) = GetPar__IN("@idConto", contoAttivo, SqlDbType.BigInt)
            par(1) = GetPar__IN("@codOperatore", Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
            par(2) = GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            par(3) = GetParDecimal__IN("@totale", totaleNonScontato, 18, 9)
            par(4) = GetParDecimal__IN("@sconto", sconto, 18, 9)
            par(5) = GetPar_OUT("@isScontoOk", False, SqlDbType.Bit)

            Call EseguiSPInTransazione(cn, Nothing, _
                                       "SP_SELECT_IS_SCONTO_OK_SU_TOTALE_PER_ART_ESENTI_BY_IDCONTO", _
                                       par)

            If par(5).Value Then
                PG_SP_SELECT_IS_SCONTO_OK_SU_TOTALE_PER_ART_ESENTI_BY_IDCONTO = True
            End If

        Catch ex As Exception
            Throw ex
        Finally
            DestroyConnection(cn)
        End Try
    End Function

End Module
