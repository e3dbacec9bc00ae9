''' <summary>
''' Builds mainForm and runs a message loop not tied to any form; exceptions reaching Main are
''' reported through TraceErr, which logs them to C:\Trace.log, and then the process ends.
''' </summary>
Module main_module
    Sub Main()
        Try
            Dim main_form As New mainForm
            Application.Run()
        Catch exAIE As IndexOutOfRangeException
            Windows.Forms.MessageBox.Show(TraceErr(exAIE, "", "", ""), "Informazione", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Application.Exit()
            End
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(TraceErr(ex, "", "", ""), "Informazione", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Application.Exit()
            End
        End Try
    End Sub
End Module
