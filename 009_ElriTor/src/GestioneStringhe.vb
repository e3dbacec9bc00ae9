''' <summary>
''' Provides string helpers for fixed-width padding, repetition, line measuring and digit checks,
''' plus a check digit for a ten-digit number. SoloNumeri is the shared gate:
''' CalcoloUndicesimoCaratterePIVA needs it true for its ten digits, and ControlloPIVAValida needs
''' it true for all eleven before recomputing the last digit from the first ten and comparing. Every
''' function rethrows any exception to its caller.
''' </summary>
Public Module GestioneStringhe
    Public Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        Dim strRis As String = ""

        Try
            ' Input of lun characters or more is cut to lun; shorter input is space-padded to
            ' exactly lun, on the right when allSin is True ("ab", 4 gives "ab  ") and on the left
            ' otherwise ("  ab"). A negative lun makes Mid throw.
            If Len(str) >= lun Then
                strRis = Mid(str, 1, lun)
            Else
                If allSin Then
                    strRis = str & Space(lun - Len(str))
                Else
                    strRis = Space(lun - Len(str)) & str
                End If
            End If
            Return strRis
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function RipetiStringa(ByVal stringaDaRipetere As String, ByVal nVolte As Integer) As String
        Dim strRis As String = stringaDaRipetere

        Try
            ' A count of zero, one or less returns a single copy; otherwise nVolte-1 more copies
            ' are appended, so ("ab", 3) gives "ababab".
            If nVolte > 1 Then
                For i As Integer = 2 To nVolte
                    strRis = strRis & stringaDaRipetere
                Next
            End If
            Return strRis
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function MassimaLunghezzaRiga(ByVal stringa As String) As Integer
        Dim maxLen As Integer = 0
        Dim listaRighe() As String
        Try
            ' Only vbCrLf splits lines, so text with bare line feeds counts as one line whose
            ' length includes them.
            listaRighe = Split(stringa, vbCrLf)
            For nRiga As Integer = 0 To UBound(listaRighe)
                If Len(listaRighe(nRiga)) > maxLen Then
                    maxLen = Len(listaRighe(nRiga))
                End If
            Next
        Catch ex As Exception
            Throw ex
        End Try
        Return maxLen
    End Function
    Public Function RimuoviUltimoCarattere(ByVal stringa As String) As String
        Dim retStr = stringa
        Try
            ' An empty string (or Nothing, for which Len is 0) is returned unchanged, avoiding Mid
            ' with length -1.
            If Len(stringa) > 0 Then
                retStr = Mid(stringa, 1, Len(stringa) - 1)
            End If
            Return retStr
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function SPCV(ByVal Testo As String) As String
        Dim ret As String = Testo
        Try
            ' Every dot becomes a comma, so "3.50" gives "3,50"; a Nothing argument throws here.
            ret = ret.Replace(".", ",")
            Return ret
        Catch ex As Exception
            Throw ex
        End Try

    End Function
    Public Function SoloNumeri(ByVal stringa As String) As Boolean
        Dim esito As Boolean = False
        Dim isVerifica As Boolean = True

        Try
            ' An empty string returns False; otherwise any character outside ASCII 0-9 clears
            ' isVerifica, though the loop still scans to the end.
            If Len(stringa) > 0 Then
                For i As Integer = 1 To Len(stringa)
                    Select Case Mid(stringa, i, 1)
                        Case "1"

                        Case "2"

                        Case "3"

                        Case "4"

                        Case "5"

                        Case "6"

                        Case "7"

                        Case "8"

                        Case "9"

                        Case "0"

                        Case Else
                            isVerifica = False
                    End Select
                Next
                esito = isVerifica
            End If
            Return esito
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function CalcoloUndicesimoCaratterePIVA(ByVal primiDieciCaratteriPIVA As String) As String
        Dim retCarattereVerifica As Integer = 0
        Dim retStringa As String = ""

        Dim pariSommato As Integer
        Dim dispariSommato As Integer
        Dim dispariSommato2 As Integer


        Try
            ' Input that is not exactly ten digits returns an empty string instead of a digit.
            If Len(primiDieciCaratteriPIVA) = 10 Then
                If SoloNumeri(primiDieciCaratteriPIVA) Then
                    '-----------------------------
                    'Parte dispari -prima somma
                    '-----------------------------
                    dispariSommato = CInt(Mid(primiDieciCaratteriPIVA, 1, 1)) +
                        CInt(Mid(primiDieciCaratteriPIVA, 3, 1)) +
                        CInt(Mid(primiDieciCaratteriPIVA, 5, 1)) +
                        CInt(Mid(primiDieciCaratteriPIVA, 7, 1)) +
                        CInt(Mid(primiDieciCaratteriPIVA, 9, 1))
                    '-----------------------------
                    'Parte pari
                    '-----------------------------
                    pariSommato = ((CInt(Mid(primiDieciCaratteriPIVA, 2, 1)) +
                        CInt(Mid(primiDieciCaratteriPIVA, 4, 1)) +
                        CInt(Mid(primiDieciCaratteriPIVA, 6, 1)) +
                        CInt(Mid(primiDieciCaratteriPIVA, 8, 1)) +
                        CInt(Mid(primiDieciCaratteriPIVA, 10, 1))) *
                        2)
                    '-----------------------------
                    'Parte dispari -seconda somma
                    '-----------------------------
                    ' Se uno qualsiasi dei caratteri che nella stringa di partenza occupano le posizioni
                    ' pari (oppure le loro cifre di resto dispari in caso di duplicazioni superiori ad 
                    ' 1 cifra) è maggiore od uguale a 5, allora il numero V viene conteggiato come dispari;
                    ' se però la cifra di resto è minore di 5, allora V e’ conteggiato come pari

                    dispariSommato2 = 0


                    ' Doubling a digit of 5 or more gives two digits whose digit sum is the double
                    ' minus 9; adding the double plus one is equal modulo 10, so this count turns
                    ' the total into a Luhn-style sum.
                    For i As Integer = 2 To 10 Step 2
                        If CInt(Mid(primiDieciCaratteriPIVA, i, 1)) >= 5 Then dispariSommato2 += 1
                    Next

                    'Aggiungo il carattere di verifica
                    'la formula
                    retCarattereVerifica = (dispariSommato + pariSommato + dispariSommato2) Mod 10
                    ' The outer Mod 10 maps remainder 0 to digit 0 rather than 10. For
                    ' "0123456789": odd positions 20, even doubled 50, three even digits of 5 or
                    ' more, total 73, remainder 3, result "7".
                    retCarattereVerifica = (10 - retCarattereVerifica) Mod 10
                    retStringa = retCarattereVerifica.ToString

                End If
            End If
            Return retStringa
        Catch ex As Exception
            Throw ex
        End Try

    End Function
    Public Function ControlloPIVAValida(ByVal stringaPIVA As String) As Boolean
        Dim esito As Boolean = False
        Try
            ' True only for eleven digits whose last equals the digit recomputed from the first
            ' ten, so "01234567897" passes.
            If Len(stringaPIVA) = 11 Then
                If SoloNumeri(stringaPIVA) Then
                    'Se il carattere di verifica corisponde allora la Partitia Iva è Valida
                    If CalcoloUndicesimoCaratterePIVA(Mid(stringaPIVA, 1, 10)) = Mid(stringaPIVA, 11, 1) Then
                        esito = True
                    End If
                End If
            End If
            Return esito
        Catch ex As Exception
            Throw ex
        End Try

    End Function
End Module
