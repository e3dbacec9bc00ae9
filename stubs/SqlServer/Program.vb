' Stand-in for SQL Server (not part of the product). SQL Server can't run here, so this small
' program listens where the suite's connection strings point (127.0.0.1:1433, and the SQL Browser
' on UDP 1434 so that named instances such as .\NEGOZIO_SQLEXP resolve to it), speaks TDS 7.4 as
' Mono's System.Data.SqlClient needs it, and hands every request on to MariaDB through
' MySqlConnector. Started by stubs/SqlServer/start.
'   dotnet SqlServer.dll [--listen 127.0.0.1] [--port 1433] [--browser-port 1434]
'                        [--mysql "Server=127.0.0.1;Port=3316;User ID=root"]
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module Program
    Sub Main(args As String())
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)
        Dim opt = Function(name As String, def As String) As String
                      Dim i = Array.IndexOf(args, name)
                      Return If(i >= 0 AndAlso i + 1 < args.Length, args(i + 1), def)
                  End Function
        Dim address = IPAddress.Parse(opt("--listen", "127.0.0.1"))
        Dim port = CInt(opt("--port", "1433"))
        Dim browserPort = CInt(opt("--browser-port", "1434"))
        Dim mysql = opt("--mysql", "Server=127.0.0.1;Port=3316;User ID=root") &
                    ";AllowUserVariables=true;Character Set=utf8mb4;ConvertZeroDateTime=true;Default Command Timeout=0;AllowPublicKeyRetrieval=true;SslMode=None"

        Dim browser As New Thread(Sub() RunBrowser(address, browserPort, port)) With {.IsBackground = True}
        browser.Start()

        Dim listener As New TcpListener(address, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on " & address.ToString() & ":" & port & ", MariaDB " & mysql)
        Do
            Dim client = listener.AcceptTcpClient()
            Dim session As New Session(client, mysql)
            Dim t As New Thread(AddressOf session.Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub

    ''' <summary>
    ''' SQL Browser (SSRP): whatever instance is asked for, it lives on our TCP port.
    ''' CLNT_UCAST_INST (4) names one instance; CLNT_BCAST_EX/CLNT_UCAST_EX (2, 3) ask for all.
    ''' </summary>
    Private Sub RunBrowser(address As IPAddress, browserPort As Integer, tcpPort As Integer)
        Try
            Using udp As New UdpClient(New IPEndPoint(address, browserPort))
                Do
                    Dim from As New IPEndPoint(IPAddress.Any, 0)
                    Dim req = udp.Receive(from)
                    If req.Length = 0 Then Continue Do
                    Dim instance = "MSSQLSERVER"
                    If req(0) = 4 AndAlso req.Length > 1 Then
                        instance = Encoding.ASCII.GetString(req, 1, req.Length - 1).TrimEnd(ChrW(0))
                    ElseIf req(0) <> 2 AndAlso req(0) <> 3 Then
                        Continue Do
                    End If
                    Dim text = "ServerName;" & Dns.GetHostName() & ";InstanceName;" & instance &
                               ";IsClustered;No;Version;15.0.2000.5;tcp;" & tcpPort & ";;"
                    Dim body = Encoding.ASCII.GetBytes(text)
                    Dim reply(body.Length + 2) As Byte
                    reply(0) = 5
                    reply(1) = CByte(body.Length And &HFF) : reply(2) = CByte(body.Length >> 8)
                    Array.Copy(body, 0, reply, 3, body.Length)
                    udp.Send(reply, reply.Length, from)
                Loop
            End Using
        Catch ex As Exception
            Console.Error.WriteLine("SQL Browser stand-in stopped: " & ex.Message)
        End Try
    End Sub
End Module
