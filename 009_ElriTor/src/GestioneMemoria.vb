Public Module GestioneMemoria

	''' <summary>
	''' Operazione specifica per il tentativo di liberare memoria
	''' non più utilizzata (il comando può essere utilizzato in più parti
	''' del programma)
	''' </summary>
	''' <returns>Valore True in caso di successo, False in caso di mancato successo</returns>
	''' <remarks></remarks>
	Public Function Clean_GC() As Boolean
		Dim risultato As Boolean = True
		Try
			' Objects released by finalizers are reclaimed only by a later collection. The result
			' is True unless a call throws.
			GC.Collect()
			GC.WaitForPendingFinalizers()
		Catch ex As Exception
			risultato = False
		End Try
		Return risultato
	End Function
End Module
