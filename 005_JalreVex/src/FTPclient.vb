Imports System.IO
Imports System.Net

Namespace Utilities.FTP
    ''' <summary>
    ''' Client FTP (System.Net.FtpWebRequest) per l'invio dei file dati: server e credenziali si
    ''' danno alla creazione, Upload invia un file locale nella cartella del server.
    ''' </summary>
    Public Class FTPclient
        Private _hostname As String
        Private _username As String
        Private _password As String

        ''' <param name="hostname">Server FTP, "host" o "host:porta" (con o senza ftp://)</param>
        Public Sub New(ByVal hostname As String, ByVal username As String, ByVal password As String)
            _hostname = hostname
            _username = username
            _password = password
        End Sub

        ''' <summary>
        ''' Invia localFilename come targetFilename (percorso sul server, es. "/dati/file.txt").
        ''' Un errore del server o della rete arriva al chiamante come eccezione.
        ''' </summary>
        Public Function Upload(ByVal localFilename As String, ByVal targetFilename As String) As Boolean
            Dim fi As New FileInfo(localFilename)
            Dim ftp As FtpWebRequest = CType(WebRequest.Create(GetFullUrl(targetFilename)), FtpWebRequest)
            With ftp
                .Method = WebRequestMethods.Ftp.UploadFile
                .Credentials = New NetworkCredential(_username, _password)
                .UseBinary = True
                .KeepAlive = False
                .ContentLength = fi.Length
            End With
            Using fs As FileStream = fi.OpenRead(), rs As Stream = ftp.GetRequestStream()
                fs.CopyTo(rs)
            End Using
            ' The reply to STOR (226) comes with the response; an error reply throws WebException.
            Using resp As FtpWebResponse = CType(ftp.GetResponse(), FtpWebResponse)
            End Using
            Return True
        End Function

        Private Function GetFullUrl(ByVal target As String) As String
            Dim host As String = _hostname
            If Not host.StartsWith("ftp://", StringComparison.OrdinalIgnoreCase) Then host = "ftp://" & host
            Return host.TrimEnd("/"c) & "/" & target.Replace("\", "/").TrimStart("/"c)
        End Function
    End Class
End Namespace
