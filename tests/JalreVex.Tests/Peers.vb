Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' Local peers for JalreVex's sending (FTP, HTTP, mail), on 127.0.0.1 only: each keeps what it
''' receives. Test helpers, not stand-ins of a product.
''' </summary>
Friend Module Peers
    ''' <summary>
    ''' Binding to port 0 lets the system pick a free port, which is read and then released. Nothing
    ''' reserves it afterwards, so the caller must bind it soon.
    ''' </summary>
    Friend Function PortaLibera() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim p = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return p
    End Function

    ''' <summary>
    ''' Background threads do not keep the test process alive once the tests end.
    ''' </summary>
    Friend Sub Avvia(ByVal lavoro As ThreadStart)
        Dim t As New Thread(lavoro)
        t.IsBackground = True
        t.Start()
    End Sub
End Module

''' <summary>FTP: USER/PASS, passive STOR; files kept by their path on the server.</summary>
Friend Class FtpPeer
    ''' <summary>
    ''' Keys are each upload's server-side path and values its ASCII text. A second STOR to the same
    ''' path replaces the first.
    ''' </summary>
    Friend ReadOnly File As New Dictionary(Of String, String)
    Friend ReadOnly Porta As Integer
    Private ReadOnly _l As TcpListener

    Friend Sub New()
        _l = New TcpListener(IPAddress.Loopback, 0)
        _l.Start()
        ' The port is read after Start, because it is only chosen once the listener binds.
        Porta = CType(_l.LocalEndpoint, IPEndPoint).Port
        Avvia(AddressOf Ascolta)
    End Sub

    ''' <summary>
    ''' Hands each client to its own thread. The loop ends only when accepting throws a
    ''' SocketException.
    ''' </summary>
    Private Sub Ascolta()
        Try
            While True
                Dim c = _l.AcceptTcpClient()
                Avvia(Sub() Sessione(c))
            End While
        Catch ex As SocketException
        End Try
    End Sub

    Private Sub Sessione(ByVal c As TcpClient)
        Using c
            Dim s = c.GetStream()
            Dim r As New StreamReader(s, Encoding.ASCII)
            Dim w As New StreamWriter(s, Encoding.ASCII) With {.AutoFlush = True, .NewLine = vbCrLf}
            ' This is the session's current directory, starting at the root. CWD and relative STOR
            ' names resolve against it.
            Dim cartella As String = "/"
            Dim dati As TcpListener = Nothing
            w.WriteLine("220 peer")
            Do
                Dim riga = r.ReadLine()
                If riga Is Nothing Then Exit Do
                ' The verb is the text before the first space, upper-cased. The argument keeps its
                ' case, and a bare verb gets an empty argument.
                Dim sp = riga.IndexOf(" "c)
                Dim cmd = If(sp < 0, riga, riga.Substring(0, sp)).ToUpperInvariant()
                Dim arg = If(sp < 0, "", riga.Substring(sp + 1))
                Select Case cmd
                    Case "USER" : w.WriteLine("331 password")
                    Case "PASS" : w.WriteLine("230 logged in")
                    Case "PWD" : w.WriteLine("257 """ & cartella & """")
                    ' An absolute path replaces the directory and a relative one is appended. From
                    ' "/", CWD caltavia trims the root to "" and gives "/caltavia".
                    Case "CWD" : cartella = If(arg.StartsWith("/"), arg, cartella.TrimEnd("/"c) & "/" & arg) : w.WriteLine("250 ok")
                    Case "PASV", "EPSV"
                        ' Each PASV or EPSV opens a new data listener on a free port. The next
                        ' STOR accepts on the latest one.
                        dati = New TcpListener(IPAddress.Loopback, 0)
                        dati.Start()
                        Dim p = CType(dati.LocalEndpoint, IPEndPoint).Port
                        If cmd = "PASV" Then
                            ' PASV gives the port as two bytes, high then low. For example, 50000
                            ' becomes 195,80, since 195*256 + 80 = 50000.
                            w.WriteLine("227 Entering Passive Mode (127,0,0,1," & (p \ 256) & "," & (p Mod 256) & ")")
                        Else
                            w.WriteLine("229 Entering Extended Passive Mode (|||" & p & "|)")
                        End If
                    Case "STOR"
                        w.WriteLine("150 sending")
                        Using dc = dati.AcceptTcpClient(), ms As New MemoryStream()
                            ' An upload ends when the client closes the data connection, so CopyTo
                            ' returns only then.
                            dc.GetStream().CopyTo(ms)
                            Dim nome = If(arg.StartsWith("/"), arg, cartella.TrimEnd("/"c) & "/" & arg)
                            ' Sessions run on separate threads, so writes to the shared dictionary
                            ' are serialized.
                            SyncLock File
                                File(nome) = Encoding.ASCII.GetString(ms.ToArray())
                            End SyncLock
                        End Using
                        ' The data listener serves one transfer only. Another upload needs a new
                        ' PASV or EPSV.
                        dati.Stop()
                        w.WriteLine("226 transfer complete")
                    Case "QUIT" : w.WriteLine("221 bye") : Exit Do
                    ' Any other command, such as TYPE, gets a 200 reply so the client carries on.
                    Case Else : w.WriteLine("200 ok")
                End Select
            Loop
        End Using
    End Sub
End Class

''' <summary>HTTP: answers every request with a fixed text and keeps the bodies.</summary>
Friend Class HttpPeer
    Friend ReadOnly Corpi As New List(Of String)
    Friend ReadOnly Url As String
    Friend Risposta As String
    Private ReadOnly _h As New HttpListener()

    Friend Sub New(ByVal risposta As String)
        ' Read at every request, so a test can change the answer between sends.
        Me.Risposta = risposta
        Dim p = PortaLibera()
        Url = "http://127.0.0.1:" & p & "/caltavia/ricevi.php"
        ' The prefix is the port's root, so requests to any path on it are served. Url adds the
        ' path the program posts to.
        _h.Prefixes.Add("http://127.0.0.1:" & p & "/")
        _h.Start()
        Avvia(AddressOf Ascolta)
    End Sub

    Private Sub Ascolta()
        Try
            While True
                ' Serves one request at a time. Any exception, such as the listener being closed,
                ' ends the loop.
                Dim ctx = _h.GetContext()
                Using r As New StreamReader(ctx.Request.InputStream, Encoding.ASCII)
                    SyncLock Corpi
                        ' The body is stored before the answer is written, so by the time the
                        ' client has the answer the body is already in Corpi.
                        Corpi.Add(r.ReadToEnd())
                    End SyncLock
                End Using
                Dim b = Encoding.ASCII.GetBytes(Risposta)
                ctx.Response.OutputStream.Write(b, 0, b.Length)
                ctx.Response.Close()
            End While
        Catch ex As Exception
        End Try
    End Sub
End Class

''' <summary>Mail: a plain SMTP receiver on the port the test's config gives SmtpClient.</summary>
Friend Class SmtpPeer
    Friend ReadOnly Messaggi As New List(Of String)
    Private ReadOnly _l As TcpListener

    Friend Sub New(ByVal porta As Integer)
        ' Uses a fixed port, unlike the other peers, and Start throws if that port is already in
        ' use.
        _l = New TcpListener(IPAddress.Loopback, porta)
        _l.Start()
        Avvia(AddressOf Ascolta)
    End Sub

    Friend Sub Ferma()
        ' Stopping the listener makes the pending accept throw, which ends the serving loop.
        _l.Stop()
    End Sub

    Private Sub Ascolta()
        Try
            While True
                ' Clients are served one after another on this single thread.
                Using c = _l.AcceptTcpClient()
                    Dim s = c.GetStream()
                    Dim r As New StreamReader(s, Encoding.ASCII)
                    Dim w As New StreamWriter(s, Encoding.ASCII) With {.AutoFlush = True, .NewLine = vbCrLf}
                    Dim testo As StringBuilder = Nothing
                    w.WriteLine("220 peer")
                    Do
                        Dim riga = r.ReadLine()
                        If riga Is Nothing Then Exit Do
                        ' testo is non-Nothing only between DATA and a line holding a lone dot.
                        ' Only those lines are kept, not the envelope commands.
                        If testo IsNot Nothing Then
                            If riga = "." Then
                                SyncLock Messaggi
                                    Messaggi.Add(testo.ToString())
                                End SyncLock
                                testo = Nothing
                                w.WriteLine("250 queued")
                            Else
                                testo.AppendLine(riga)
                            End If
                        ElseIf riga.ToUpperInvariant().StartsWith("DATA") Then
                            testo = New StringBuilder()
                            w.WriteLine("354 go on")
                        ElseIf riga.ToUpperInvariant().StartsWith("QUIT") Then
                            w.WriteLine("221 bye")
                            Exit Do
                        Else
                            w.WriteLine("250 ok")
                        End If
                    Loop
                End Using
            End While
        Catch ex As SocketException
        End Try
    End Sub
End Class
