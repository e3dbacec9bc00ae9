''' <summary>
''' Grows a string array by one trailing slot, creating a one-element array when the array is
''' Nothing.
''' </summary>
Public Module GestioneMatrici
    Public Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)
        Dim upper As Integer = 0
        If Not IsNothing(matriceStringhe) Then
            upper = UBound(matriceStringhe) + 1
        End If
        ReDim Preserve matriceStringhe(upper)
    End Sub
End Module
