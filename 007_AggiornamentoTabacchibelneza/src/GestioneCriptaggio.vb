Imports System.Security.Cryptography
Imports System.Text

Public Module GestioneCriptaggio
    Const chiave As String = "XfIlEs130478ErOs"
    Const iv As String = "FoXMuldeRRoute66"
    Public Function Encode(ByVal S As String) As String
        Dim byteArray() As Byte
        Dim byteValues() As Byte
        Dim RM As New RijndaelManaged()
        RM.KeySize = 128
        RM.BlockSize = 128
        RM.Key = ASCIIEncoding.ASCII.GetBytes(chiave)
        RM.IV = ASCIIEncoding.ASCII.GetBytes(iv)
        byteArray = ASCIIEncoding.UTF8.GetBytes(S)
        byteValues = RM.CreateEncryptor.TransformFinalBlock(byteArray, 0, byteArray.Length)
        Return Convert.ToBase64String(byteValues)
    End Function
    Public Function Decode(ByVal S As String) As String
        'Cryptografia
        Dim RM As New RijndaelManaged()
        RM.KeySize = 128
        RM.BlockSize = 128
        RM.Key = ASCIIEncoding.ASCII.GetBytes(chiave)
        RM.IV = ASCIIEncoding.ASCII.GetBytes(iv)
        Try
            Dim byteArray() As Byte = Convert.FromBase64String(S)
            Dim deciferByteArray() As Byte = RM.CreateDecryptor().TransformFinalBlock(byteArray, 0, byteArray.Length)
            Return (UTF8Encoding.UTF8.GetString(deciferByteArray))
        Catch
            Return S
        End Try
    End Function
    ''' <summary>
    ''' Reads back the digits of a numeric field of the key (P.IVA, modules, date): two digits to a
    ''' character (ChrW(17 + nn)), an odd last digit alone (ChrW(117 + n)), as Retail's
    ''' GUARDIAN.CodificaNumero packs them.
    ''' </summary>
    Public Function DecodificaStringa(ByVal S As String) As String
        Dim res As New StringBuilder()
        For Each c As Char In S
            Dim v As Integer = AscW(c) - 17
            If v < 100 Then res.Append(v.ToString("00")) Else res.Append(v - 100)
        Next
        Return res.ToString()
    End Function
End Module
