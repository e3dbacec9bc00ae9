' Stand-in for the activation (licence) web service LICENZA_Service (Service.asmx) that Retail's
' SOAP client localhost.richiestaAttivazione calls (getChiaveAttivazione). A licence server can't be
' had here, and the licence check stays in force, so this local responder always refuses: every
' SOAP call gets a SOAP fault (HTTP 500), getChiaveAttivazione one that says the activation is
' refused. It listens on http://127.0.0.1:8731/ (or the prefix given as first argument); Retail's
' App.config points the setting Retail_localhost_SampleService at it. stubs/LicenceService/start
' starts it.

Imports System.IO
Imports System.Net
Imports System.Security
Imports System.Text
Imports System.Text.RegularExpressions

Module Program

    Private Const DefaultPrefix As String = "http://127.0.0.1:8731/"

    Sub Main(ByVal args() As String)
        Dim prefix As String = If(args.Length > 0, args(0), DefaultPrefix)
        Dim listener As New HttpListener()
        listener.Prefixes.Add(prefix)
        listener.Start()
        Console.WriteLine("licence service stand-in listening on " & prefix)
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            Try
                Rispondi(ctx)
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
            Finally
                ctx.Response.Close()
            End Try
        Loop
    End Sub

    Private Sub Rispondi(ByVal ctx As HttpListenerContext)
        Dim corpo As String
        Using r As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
            corpo = r.ReadToEnd()
        End Using
        Dim azione As String = If(ctx.Request.Headers("SOAPAction"), "").Trim(""""c)
        Dim codice As Match = Regex.Match(corpo, "<(?:\w+:)?CodiceAttivazione[^>]*>([^<]*)<")
        Dim errore As String
        If ctx.Request.HttpMethod <> "POST" Then
            errore = "soap:Client|Only SOAP POST requests are served."
        ElseIf azione.EndsWith("/getChiaveAttivazione") OrElse corpo.Contains("CodiceAttivazione") Then
            errore = "soap:Server|Activation refused: no licence is granted for request code '" & codice.Groups(1).Value & "'."
        Else
            errore = "soap:Client|Unknown operation '" & azione & "'."
        End If
        Console.WriteLine(ctx.Request.HttpMethod & " " & ctx.Request.Url.AbsolutePath & " " & azione & " -> " & errore)
        Dim parti() As String = errore.Split("|"c)
        Dim risposta As String = "<?xml version=""1.0"" encoding=""utf-8""?>" &
            "<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body><soap:Fault>" &
            "<faultcode>" & parti(0) & "</faultcode><faultstring>" & SecurityElement.Escape(parti(1)) & "</faultstring>" &
            "</soap:Fault></soap:Body></soap:Envelope>"
        Dim dati As Byte() = Encoding.UTF8.GetBytes(risposta)
        ctx.Response.StatusCode = 500
        ctx.Response.ContentType = "text/xml; charset=utf-8"
        ctx.Response.ContentLength64 = dati.Length
        ctx.Response.OutputStream.Write(dati, 0, dati.Length)
    End Sub

End Module
