' Converts between a 32-bit Integer and its 32-character two's-complement binary string, written
' with the most significant bit first.
Option Strict On
Option Explicit On


Public Module GestioneOperazioniBinarie

    Public Function conversioneDecimaleBinario(ByVal valore As Integer) As String
        Dim ritorno As String = ""

        Try

            Dim arrayPredefinito0(0) As Integer
            arrayPredefinito0(0) = valore

            ' A BitArray built from one Integer holds 32 bits, with index 0 as the least
            ' significant, so counting down writes the highest bit first. For example, 5 gives 29
            ' zeros followed by 101, and -1 gives 32 ones.
            Dim bit_array_da_elaborare As System.Collections.BitArray = New System.Collections.BitArray(arrayPredefinito0)
            For i As Integer = bit_array_da_elaborare.Count - 1 To 0 Step -1

                If bit_array_da_elaborare(i) = False Then
                    ritorno &= "0"
                Else
                    ritorno &= "1"
                End If

            Next i

        Catch ex As Exception
            Throw ex
        End Try

        Return ritorno
    End Function

    Public Function conversioneBinarioDecimale(ByVal valore As String) As Integer
        Dim ritorno As Integer = 0

        Try
            Dim lun As Integer = Len(valore)
            ' Any string that is not exactly 32 characters long returns 0. Characters are read
            ' from the last one, weight 2^0, to the first: 32 ones add up to 2^31 - 1 and then the
            ' sign weight, giving -1.
            If lun = 32 Then

                Dim esponente As Integer = 0

                For ii As Integer = 32 To 1 Step -1

                    ' The first character is the sign bit and weighs -2^31, so a leading
                    ' "1" gives a negative value.
                    ritorno = CInt(ritorno + CInt(Mid(valore, ii, 1)) * If(ii = 1, -(2 ^ esponente), 2 ^ esponente))
                    esponente += 1

                Next ii

            End If
        Catch ex As Exception
            Throw ex
        End Try

        Return ritorno
    End Function

End Module
