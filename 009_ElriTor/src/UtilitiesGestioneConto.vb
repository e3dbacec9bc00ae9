Public Module UtilitiesGestioneConto

    ''' <summary>
    ''' True means the variation may be applied. Zero is always allowed and a result below zero is
    ''' always refused; otherwise only the VAT-exempt check can refuse it.
    ''' </summary>
    Public Function ControlloVariazioneSuTotaleConto(ByVal totaleNonScontato As Decimal, ByVal idConto As Long, ByVal variazione As Decimal, ByVal isU88pat As Boolean, ByVal avvisa As Boolean) As Boolean
        Dim res As Boolean = False

        Try
            'è stata richiesta una variazione non consentiva cioè a zero così non ne se ...
            If variazione = 0 Then
                res = True
                Return res
            End If

            'controllo se applicando lo sconto il conto sarebbe negativo
            'se è negativo oltre a non applicare lo sconto porto un messaggio
            If totaleNonScontato + variazione < 0 Then
                If avvisa Then
                    VisualizzazioneMessaggi.MSG_INFO("Lo sconto porta il totale in negativo pertanto non verrà applicato", True)
                End If
                Return res
            End If
            'se esci con variazione vuol dire che hai detto vai senza lo sconto che non è ammissibile
            'adesso controllo se il parametro su articoli esenti permette la variazione:
            If variazione <> 0 AndAlso Not isU88pat AndAlso Not Procedure_Generiche.PG_SP_SELECT_IS_SCONTO_OK_SU_TOTALE_PER_ART_ESENTI_BY_IDCONTO(idConto, totaleNonScontato, variazione) AndAlso Not _VG_vendita_variazioneArticoliEsenti Then
                If avvisa Then VisualizzazioneMessaggi.MSG_INFO("Sconto su totale non applicabile per articoli iva esenti", True)
                Return res
            Else
                res = True
            End If

        Catch ex As Exception
            Throw ex
        End Try
        Return res
    End Function

End Module
