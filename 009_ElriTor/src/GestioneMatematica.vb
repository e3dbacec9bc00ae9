''' <summary>
''' Rounding and formatting helpers for amounts. Midpoints always round away from zero, not to even.
''' </summary>
Public Module GestioneMatematica
   ''' <summary>
   ''' Ritorna il valore relativo all'applicazione
   ''' dell'arrotondamento standard ad
   ''' due decimali matematico
   ''' </summary>
   ''' <param name="valore">Valore da convertire</param>
   ''' <returns>Valore arrotondato ad due decimali</returns>
   ''' <remarks></remarks>
   Public Function stdRND(ByVal valore As Decimal) As Decimal
      Dim x As Decimal = 0
      Try
         ' 2.345 gives 2.35 and -2.345 gives -2.35; the default banker's rounding would give 2.34.
         x = Math.Round(valore, 2, MidpointRounding.AwayFromZero)
      Catch ex As Exception
         Throw ex
      End Try
      Return x
   End Function

   ''' <summary>
   ''' Same rule at four decimals: 1.23455 gives 1.2346.
   ''' </summary>
   Public Function stdRND4(ByVal valore As Decimal) As Decimal
      Dim x As Decimal = 0
      Try
         x = Math.Round(valore, 4, MidpointRounding.AwayFromZero)
      Catch ex As Exception
         Throw ex
      End Try
      Return x
   End Function

   ''' <summary>
   ''' Formatta un valore decimale in maniera standard
   ''' applicando le regole di arrotondamento standard
   ''' </summary>
   ''' <param name="valore"></param>
   ''' <returns></returns>
   ''' <remarks></remarks>
   Public Function stdFRM(ByVal valore As Decimal) As String
      Dim stringa As String = "0,00"
      Try
         ' In the "0.00" pattern the dot stands for the current culture's decimal separator, so
         ' Italian settings give "2,35".
         stringa = Format(Math.Round(valore, 2, MidpointRounding.AwayFromZero), "0.00")
      Catch ex As Exception
         Throw ex
      End Try
      Return stringa
   End Function

   ''' <summary>
   ''' Generazione di una stringa randomica
   ''' (composizione di "1" e "0")
   ''' </summary>
   ''' <returns></returns>
   ''' <remarks></remarks>
   Public Function generazioneStringaRandom() As String
      Dim stringa As String = ""
      Try
         ' A new Random is seeded from the clock on every call, so calls within the same tick can
         ' return the same eight digits.
         Dim val As New Random
         For i As Integer = 0 To 7
            stringa &= CStr(val.Next(2))
         Next
      Catch ex As Exception
         Throw ex
      End Try
      Return stringa
   End Function
End Module
