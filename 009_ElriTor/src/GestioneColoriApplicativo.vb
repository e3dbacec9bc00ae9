''' <summary>
''' Applies one fixed look to a DataGridTableStyle: silver rows, light blue alternating rows, white
''' text on red for the selection, and column sorting turned off.
''' </summary>
Public Module GestioneColoriApplicativo

    'stile generalizzato per griglie con tabella
    Public Sub StileGrigliaGeneralizzato(ByRef stile As DataGridTableStyle)
        Try
            With stile
                .BackColor = Color.Silver
                .AlternatingBackColor = Color.FromArgb(255, 128, 128, 255)
                .SelectionBackColor = Color.Red
                .SelectionForeColor = Color.White
                .AllowSorting = False
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Module
