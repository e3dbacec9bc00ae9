''' <summary>
''' String helpers used to build the fixed-width frame of the trace log.
''' </summary>
Public Module GestioneStringhe


    ' /********************************************************************************/
    ' /* Nome:		UniformaStringa													*/
    ' /*																				*/
    ' /* Descrizione: Uniforma la stringa all'interno di una lunghezza fissata con 	*/
    ' /*              spazi							                                */
    ' /* Parametri:	 in: str: la stringa da uniformare								*/
    ' /*				 in: lun: la lunghezza a cui uniformare                         */
    ' /*				 in: allSin: true se allineare a sinistra, false se a destra    */
    ' /* Versione  : 1.0														 		*/
    ' /********************************************************************************/
    Public Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String

        UniformaStringa = ""

        Try

            ' Strings at or over the width are cut to lun characters.
            ' UniformaStringa("abcdef", 4) gives "abcd", and UniformaStringa("ab", 5, False)
            ' gives "   ab".
            If Len(str) >= lun Then
                'se le due lunghezze coincidono o quella della stringa e' maggiore ritorno
                'quella di lun della stringa
                UniformaStringa = (Mid(str, 1, lun))
            Else
                If allSin Then
                    'aggiungo spazi a destra
                    UniformaStringa = (str & (Space(lun - Len(str))))
                Else
                    'aggiungo spazi a sinistra
                    UniformaStringa = (Space(lun - Len(str))) & str
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Function


    ' /********************************************************************************/
    ' /* Nome:		RipetiStringa													*/
    ' /*																				*/
    ' /* Descrizione: Concatena una stringa più volte a se stessa						*/
    ' /* Parametri:																	*/
    ' /*				 in: stringaDaRipetere: la stringa da concatenare               */
    ' /*				 in: nVolte: per quante volte concatenare la stringa		    */
    ' /* Versione: 1.0 																*/
    ' /********************************************************************************/
    Public Function RipetiStringa(ByVal stringaDaRipetere As String, ByVal nVolte As Integer) As String
        Dim i As Integer
        ' The result starts with one copy, so nVolte of 0 or less still returns the string
        ' once. RipetiStringa("═", 3) gives "═══".
        RipetiStringa = stringaDaRipetere
        Try
            If nVolte > 1 Then
                For i = 2 To nVolte
                    RipetiStringa = RipetiStringa & stringaDaRipetere
                Next
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ' /********************************************************************************/
    ' /* Nome:		MassimaLunghezzaRiga   						 					*/
    ' /*																				*/
    ' /* Descrizione: Ritorna il numero di caratteri della riga più lunga in una		*/
    ' /*               stringa 														*/
    ' /* Parametri:																	*/
    ' /*				 in: stringa: la stringa da considerare                         */
    ' /* Versione: 1.0 																*/
    ' /********************************************************************************/
    Public Function MassimaLunghezzaRiga(ByVal stringa As String) As Integer
        Dim righe As String()
        Dim i As Integer
        MassimaLunghezzaRiga = 0

        Try
            ' Only CRLF counts as a line break. A bare line feed stays inside one line and
            ' adds to its length. Empty input gives 0.
            righe = Split(stringa, vbCrLf)
            For i = 0 To UBound(righe)
                If Len(righe(i)) > MassimaLunghezzaRiga Then MassimaLunghezzaRiga = Len(righe(i))
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Module
