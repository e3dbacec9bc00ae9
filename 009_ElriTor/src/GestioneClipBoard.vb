Public Module GestioneClipBoard


   ''' <summary>
   ''' Inserimento di una stringa di testo nella ClipBoard
   ''' </summary>
   ''' <param name="stringa">Stringa da inserire</param>
   ''' <remarks></remarks>
   Public Sub CLB_SET_STRING(ByVal stringa As String, Optional ByVal suono As Boolean = True)
      ' Clipboard calls need an STA thread. SetText throws on a null or empty string after the
      ' clipboard is already cleared.
      Try
         If suono Then GestioneSuoni.MessageBeep(GestioneSuoni.MessageBeepType.[OK])
         Clipboard.Clear()
         Clipboard.SetText(stringa)
      Catch ex As Exception
         Throw ex
      End Try
   End Sub

End Module
