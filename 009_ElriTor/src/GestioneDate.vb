''' <summary>
''' Italian month and weekday names.
''' </summary>
Public Module GestioneDate

	''' <summary>
	''' Ritorna il nome del mese indicato (in lingua italiana)
	''' </summary>
	''' <param name="numero">Numero del mese (1-12)</param>
	''' <returns>Nome del mese</returns>
	''' <remarks></remarks>
	Public Function GetNomeMese(ByVal numero As Byte) As String
		Dim risultato As String = ""
		Try
			' Values outside 1-12 match no case and return "".
			Select Case numero
				Case 1
					risultato = "Gennaio"
				Case 2
					risultato = "Febbraio"
				Case 3
					risultato = "Marzo"
				Case 4
					risultato = "Aprile"
				Case 5
					risultato = "Maggio"
				Case 6
					risultato = "Giugno"
				Case 7
					risultato = "Luglio"
				Case 8
					risultato = "Agosto"
				Case 9
					risultato = "Settembre"
				Case 10
					risultato = "Ottobre"
				Case 11
					risultato = "Novembre"
				Case 12
					risultato = "Dicembre"
			End Select
		Catch ex As Exception
			MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
		Return risultato
	End Function

	''' <summary>
	''' Ritorna il nome del giorno (in lingua italiana)
	''' </summary>
	''' <param name="numero">Numero del giorno (0-6)</param>
	''' <returns>Nome del giorno (0=Domenica, 1-6=Lunedì-Sabato)</returns>
	''' <remarks></remarks>
	Public Function GetNomeGiorno(ByVal numero As Byte) As String
		Dim risultato As String = ""
		Try
			' Numbering matches DayOfWeek, where Sunday is 0. Values above 6 return "".
			Select Case numero
				Case 1
					risultato = "Lunedì"
				Case 2
					risultato = "Martedì"
				Case 3
					risultato = "Mercoledì"
				Case 4
					risultato = "Giovedi"
				Case 5
					risultato = "Venerdì"
				Case 6
					risultato = "Sabato"
				Case 0
					risultato = "Domenica"
			End Select
		Catch ex As Exception
			MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try

		Return risultato
	End Function
End Module
