Public Module GestioneIstanzeProgramma
    ''' <summary>
    ''' This returns True only when a process with the same name started earlier than this one. So
    ''' the second launch reports True and the first reports False. Any executable with the same
    ''' process name counts.
    ''' </summary>
    Public Function GiaInEsecuzione() As Boolean
        Try
            Using currentProcess As Process = System.Diagnostics.Process.GetCurrentProcess

            Dim nomeProcesso As String = currentProcess.ProcessName

            ' Under Mono other managed programs are listed under the host's name (mono, mono-sgen):
            ' such a host counts only when it runs this same program.
            If nomeProcesso.StartsWith("mono") Then nomeProcesso = IO.Path.GetFileNameWithoutExtension(Reflection.Assembly.GetEntryAssembly().Location)
            Dim processList() As Process = Array.FindAll(System.Diagnostics.Process.GetProcesses(), Function(p) NomeProgramma(p) = nomeProcesso OrElse p.Id = currentProcess.Id)


            Try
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
            Finally
                For Each p As Process In processList
                    p.Dispose()
                Next
            End Try
            End Using

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' The process's name; for a Mono host, the name of the program (.exe) it runs, from its
    ''' command line. "" when the process is gone or can't be read.
    ''' </summary>
    Private Function NomeProgramma(ByVal p As Process) As String
        Try
            Dim nome As String = p.ProcessName
            Dim cmdline As String = "/proc/" & p.Id & "/cmdline"
            If nome.StartsWith("mono") AndAlso IO.File.Exists(cmdline) Then
                For Each arg As String In IO.File.ReadAllText(cmdline).Split(ChrW(0))
                    If arg.EndsWith(".exe", StringComparison.OrdinalIgnoreCase) Then Return IO.Path.GetFileNameWithoutExtension(arg)
                Next
            End If
            Return nome
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Module
