''' <summary>
''' Entry point that creates a Main object and then runs a Windows Forms message loop on an STA
''' thread; an exception escaping either step is written as a report of its type, message, stack
''' trace and time to the event log via Funzioni.LogEvent, and the program then exits.
''' </summary>
Module main_module
    <STAThread()>
    Public Sub Main()
        Try
            Dim F As New Main()
            ' With no form passed, the loop does not end when a window closes; it runs until
            ' Application.Exit is called.
            Application.Run()
        Catch ex As IndexOutOfRangeException
            Dim err As New System.Text.StringBuilder("")
            ' The Italian labels are padded to equal width so the values line up in the event log
            ' entry.
            err.Append("TIPO D'ECCEZIONE  :      ").Append(ex.GetType().Name).Append(vbCrLf)
            err.Append("MESSAGGIO D'ERRORE:      ").Append(ex.Message).Append(vbCrLf)
            err.Append("ROUTINE IN ERRORE :      ").Append(ex.StackTrace).Append(vbCrLf)
            err.Append("IL                :      ").Append(Date.Now.ToString()).Append(vbCrLf)

            Funzioni.LogEvent(err.ToString, EventLogEntryType.Error)
            ' Exit stops the message loops, and the End statement that follows then terminates the
            ' process.
            Application.Exit()
            End
        Catch ex As Exception
            ' Builds the same report as the IndexOutOfRangeException case above.
            Dim err As New System.Text.StringBuilder("")
            err.Append("TIPO D'ECCEZIONE  :      ").Append(ex.GetType().Name).Append(vbCrLf)
            err.Append("MESSAGGIO D'ERRORE:      ").Append(ex.Message).Append(vbCrLf)
            err.Append("ROUTINE IN ERRORE :      ").Append(ex.StackTrace).Append(vbCrLf)
            err.Append("IL                :      ").Append(Date.Now.ToString()).Append(vbCrLf)

            Funzioni.LogEvent(err.ToString, EventLogEntryType.Error)
            Application.Exit()
            End
        End Try
    End Sub

End Module
