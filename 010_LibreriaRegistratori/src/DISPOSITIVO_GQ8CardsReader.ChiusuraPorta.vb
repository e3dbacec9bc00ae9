Partial Class DISPOSITIVO_GQ8CardsReader

    Partial Private Class SerialCommOBJ

        ''' <summary>
        ''' Stops the event watcher, closes the port handle and marks the port closed, so ISOPEN
        ''' reads False and OPEN can be called again. Does nothing on a port that is not open.
        ''' </summary>
        Public Sub CLOSE()
            Try
                If _eventiAbilitati Then
                    DISABILITAEVENTI()
                End If
                If (_portHandle.ToInt32() > 0) Then
                    CloseHandle(_portHandle)
                End If
                _portHandle = IntPtr.Zero
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

    End Class

End Class
