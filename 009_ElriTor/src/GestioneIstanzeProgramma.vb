Public Module GestioneIstanzeProgramma
    ''' <summary>
    ''' This returns True only when a process with the same name started earlier than this one. So
    ''' the second launch reports True and the first reports False. Any executable with the same
    ''' process name counts.
    ''' </summary>
    Public Function GiaInEsecuzione() As Boolean
        Try
            Dim currentProcess As Process = System.Diagnostics.Process.GetCurrentProcess

            Dim nomeProcesso As String = currentProcess.ProcessName

            Dim processList() As Process = System.Diagnostics.Process.GetProcessesByName(nomeProcesso)


            If processList.Length = 1 Then
                Return False
            Else

                'esistono altre istanze di questa applicazione... le ho aperte successivamente?
                For i As Integer = 0 To processList.Length - 1
                    If processList(i).StartTime < currentProcess.StartTime Then
                        Return True
                    End If
                Next
            End If

            Return False

        Catch ex As Exception
            Throw ex
        End Try
    End Function
End Module
