Public Module VisualizzazioneTabelle


   ''' <summary>
   ''' Visualizzazione di una tabella
   ''' </summary>
   ''' <param name="tabella">Tabella da visualizzare</param>
   ''' <param name="titolo">Titolo da dare alla tabella</param>
   ''' <remarks></remarks>
   Public Sub VIS_DT(ByVal tabella As DataTable, Optional ByVal titolo As String = "")
      ' Blocks until the table window closes. It is disposed explicitly because modal forms are
      ' not disposed on close.
      Dim v As VisoreTabelle
      Try
         v = New VisoreTabelle(tabella, titolo)
         v.ShowDialog()
         v.Dispose()
         v = Nothing
      Catch ex As Exception
         Throw ex
      End Try
   End Sub
End Module
