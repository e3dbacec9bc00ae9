Public Module GestioneClipBoard


   ''' <summary>
   ''' Inserimento di una stringa di testo nella ClipBoard
   ''' </summary>
   ''' <param name="stringa">Stringa da inserire</param>
   ''' <remarks></remarks>
   Public Sub CLB_SET_STRING(ByVal stringa As String, Optional ByVal suono As Boolean = True)
      ' Clipboard calls need an STA thread. SetText throws on a null or empty string; the
      ' clipboard is cleared only when there is text to set.
      Try
         If suono Then GestioneSuoni.MessageBeep(GestioneSuoni.MessageBeepType.[OK])
         If Not String.IsNullOrEmpty(stringa) Then Clipboard.Clear()
         Clipboard.SetText(stringa)
      Catch ex As Exception
         Throw ex
      End Try
   End Sub

End Module
