''' <summary>
''' Error, information and question dialogs built on VisoreMessaggi. Each optionally beeps first.
''' </summary>
Public Module VisualizzazioneMessaggi

#Region "visualizzazione messaggi"

   ''' <summary>
   ''' Visualizzazione di un messaggio di errore
   ''' </summary>
   ''' <param name="messaggio">Messaggio di errore</param>
   ''' <param name="suono">Emissione di un suono in chiamata (se falso il default è di TRUE)</param>
   ''' <remarks></remarks>
   Public Sub MSG_ERR(ByVal messaggio As String, Optional ByVal suono As Boolean = True)
      Try
         If suono Then MessageBeep(MessageBeepType.[Error])
         ' Type 3 is the error style, 1 is info and 2 is warning, as listed on MSGOK.
         MSGOK(messaggio, _LG_intestazioneErrore, 3)
      Catch ex As Exception
         Throw ex
      End Try
   End Sub

   ''' <summary>
   ''' Visualizzazione di un messaggio informativo
   ''' </summary>
   ''' <param name="messaggio">Messaggio da visualizzare</param>
   ''' <param name="suono">Emissione di un suono in chiamata (se falso il default è di TRUE)</param>
   ''' <remarks></remarks>
   Public Sub MSG_INFO(ByVal messaggio As String, Optional ByVal suono As Boolean = True)
      Try
         If suono Then MessageBeep(MessageBeepType.[OK])
         MSGOK(messaggio, _LG_intestazioneAvviso, 1)
      Catch ex As Exception
         Throw ex
      End Try
   End Sub

   ''' <summary>
   ''' Visulizza una richiesta
   ''' </summary>
   ''' <param name="messaggio">Messaggio di richiesta</param>
   ''' <returns>ritorna vero se ha premuto vero, altrimenti ritorna falso</returns>
   ''' <remarks></remarks>
   Public Function MSG_QUESTION(ByVal messaggio As String, Optional ByVal suono As Boolean = True) As Boolean
      Dim risultato As Boolean = False
      Try
         If suono Then MessageBeep(MessageBeepType.Warning)

         ' True only when the dialog result is 1 (DialogResult.OK). Any other result gives False.
         If MSGYN(messaggio, _LG_intestazioneRichiesta, 2) = 1 Then risultato = True
      Catch ex As Exception
         Throw ex
      End Try
      Return risultato
   End Function

   ''' <summary>
   ''' Visualizzazione di un messaggio di errore
   ''' </summary>
   ''' <param name="messaggio">Messaggio di errore</param>
   ''' <param name="suono">Emissione di un suono in chiamata (se falso il default è di TRUE)</param>
   ''' <remarks></remarks>
   Public Sub MSG_ERR(ByVal messaggio As String, ByVal proprietario As System.Windows.Forms.IWin32Window, Optional ByVal suono As Boolean = True)
      Try
         If suono Then MessageBeep(MessageBeepType.[Error])
         MSGOK(messaggio, _LG_intestazioneErrore, 3, proprietario)
      Catch ex As Exception
         Throw ex
      End Try
   End Sub

   ''' <summary>
   ''' Visualizzazione di un messaggio informativo
   ''' </summary>
   ''' <param name="messaggio">Messaggio da visualizzare</param>
   ''' <param name="suono">Emissione di un suono in chiamata (se falso il default è di TRUE)</param>
   ''' <remarks></remarks>
   Public Sub MSG_INFO(ByVal messaggio As String, ByVal proprietario As System.Windows.Forms.IWin32Window, Optional ByVal suono As Boolean = True)
      Try
         If suono Then MessageBeep(MessageBeepType.[OK])
         MSGOK(messaggio, _LG_intestazioneAvviso, 1, proprietario)
      Catch ex As Exception
         Throw ex
      End Try
   End Sub

   ''' <summary>
   ''' Visulizza una richiesta
   ''' </summary>
   ''' <param name="messaggio">Messaggio di richiesta</param>
   ''' <returns>ritorna vero se ha premuto vero, altrimenti ritorna falso</returns>
   ''' <remarks></remarks>
   Public Function MSG_QUESTION(ByVal messaggio As String, ByVal proprietario As System.Windows.Forms.IWin32Window, Optional ByVal suono As Boolean = True) As Boolean
      Dim risultato As Boolean = False
      Try
         If suono Then MessageBeep(MessageBeepType.Warning)

         If MSGYN(messaggio, _LG_intestazioneRichiesta, 2, proprietario) = 1 Then risultato = True
      Catch ex As Exception
         Throw ex
      End Try
      Return risultato
   End Function

   ''' <summary>
   ''' Visualizzazione di un messaggio secondo i parametri
   ''' </summary>
   ''' <param name="messaggio">Messaggio da visualizzare</param>
   ''' <param name="intestazione">Intestazione del messaggio</param>
   ''' <param name="tipo">Tipo di visualizzazione (1=info, 2=warning, 3=error)</param>
   ''' <remarks></remarks>
   Private Function MSGOK(ByVal messaggio As String, ByVal intestazione As String, ByVal tipo As Integer, Optional ByVal proprietario As System.Windows.Forms.IWin32Window = Nothing) As Integer
      Dim w As VisoreMessaggi
      Dim risultato As Integer = 0
      Try

         ' The fourth argument is 0 here and 1 in MSGYN; the two functions differ only in that
         ' value and the default result.
         w = New VisoreMessaggi(messaggio, intestazione, tipo, 0, Color.Gold, Color.Black, Color.Black)
         If IsNothing(proprietario) Then
            risultato = w.ShowDialog()
         Else
            risultato = w.ShowDialog(proprietario)
         End If
         ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
         ' explicitly.
         w.Dispose()
         w = Nothing
      Catch ex As Exception
         Throw ex
      End Try
      Return risultato
   End Function

   ''' <summary>
   ''' Visualizzazione di un messaggio yes-no secondo i parametri
   ''' </summary>
   ''' <param name="messaggio">Messaggio da visualizzare</param>
   ''' <param name="intestazione">Intestazione del messaggio</param>
   ''' <param name="tipo">Tipo di visualizzazione (1=info, 2=warning, 3=error)</param>
   ''' <remarks></remarks>
   Private Function MSGYN(ByVal messaggio As String, ByVal intestazione As String, ByVal tipo As Integer, Optional ByVal proprietario As System.Windows.Forms.IWin32Window = Nothing) As Integer
      ' ShowDialog returns a DialogResult, stored here as its integer value.
      Dim risultato As Integer = 2
      Dim w As VisoreMessaggi
      Try
         w = New VisoreMessaggi(messaggio, intestazione, tipo, 1, Color.Gold, Color.Black, Color.Black)
         If IsNothing(proprietario) Then
            risultato = w.ShowDialog()
         Else
            risultato = w.ShowDialog(proprietario)
         End If
         w.Dispose()
         w = Nothing
      Catch ex As Exception
         Throw ex
      End Try
      Return risultato
   End Function

#End Region

End Module
