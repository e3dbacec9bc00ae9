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
    ''' Decodifica dei campi della chiave di attivazione (P.IVA, moduli, data). La codifica di
    ''' questi campi non è disponibile e non viene ricostruita: la funzione non restituisce
    ''' nulla di utilizzabile e solleva un errore, così CTRL_KEYATT e GETDATA_KEYATT falliscono
    ''' (nessuna chiave viene mai accettata).
    ''' </summary>
    Public Function DecodificaStringa(ByVal S As String) As String
        Throw New NotSupportedException("DecodificaStringa: codifica dei campi della chiave non disponibile")
    End Function
End Module
