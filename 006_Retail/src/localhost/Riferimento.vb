' SOAP client for a web service with one operation, getChiaveAttivazione, which sends an
' activation code and returns a string. The call can run synchronously through Invoke, or
' asynchronously through InvokeAsync with completion reported by the getChiaveAttivazioneCompleted
' event. The endpoint comes from application settings. Url and UseDefaultCredentials are shadowed
' so that credentials turned on automatically for a localhost endpoint are dropped when the client
' moves elsewhere. getChiaveAttivazioneCompletedEventArgs carries the result and any error of the
' asynchronous call.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace localhost
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="LICENZA_ServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Partial Public Class richiestaAttivazione
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private getChiaveAttivazioneOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether UseDefaultCredentials was chosen by the caller rather than turned on
        ''' automatically for a local endpoint. The Url setter only resets credentials when this is
        ''' False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            Me.Url = Global.Retail.My.MySettings.Default.Retail_localhost_SampleService
            ' A local endpoint gets default credentials and is marked as not explicitly set. Any
            ' other endpoint is marked explicit, so later Url changes leave credentials alone.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' For example, moving from localhost on port 8080 to a remote host, with
                ' credentials set only by the constructor, turns default credentials off. Moving
                ' between two local endpoints keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event getChiaveAttivazioneCompleted As getChiaveAttivazioneCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getChiaveAttivazione", ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function getChiaveAttivazione(ByVal CodiceAttivazione As String) As String
            ' Invoke returns the response values as an object array; the string result is its
            ' first element.
            Dim results() As Object = Me.Invoke("getChiaveAttivazione", New Object() {CodiceAttivazione})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getChiaveAttivazioneAsync(ByVal CodiceAttivazione As String)
            Me.getChiaveAttivazioneAsync(CodiceAttivazione, Nothing)
        End Sub
        
        Public Overloads Sub getChiaveAttivazioneAsync(ByVal CodiceAttivazione As String, ByVal userState As Object)
            ' The callback delegate is created on first use and reused for later asynchronous
            ' calls.
            If (Me.getChiaveAttivazioneOperationCompleted Is Nothing) Then
                Me.getChiaveAttivazioneOperationCompleted = AddressOf Me.OngetChiaveAttivazioneOperationCompleted
            End If
            Me.InvokeAsync("getChiaveAttivazione", New Object() {CodiceAttivazione}, Me.getChiaveAttivazioneOperationCompleted, userState)
        End Sub
        
        Private Sub OngetChiaveAttivazioneOperationCompleted(ByVal arg As Object)
            ' The event is raised only when a handler is attached; otherwise the completed result
            ' is discarded.
            If (Not (Me.getChiaveAttivazioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getChiaveAttivazioneCompleted(Me, New getChiaveAttivazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Returns False for Nothing or the empty string before a Uri is built, so those inputs
            ' never reach the Uri constructor.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Local means the host equals localhost, ignoring case, on port 1024 or higher. For
            ' example, localhost on port 80 counts as non-local.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420")>  _
    Public Delegate Sub getChiaveAttivazioneCompletedEventHandler(ByVal sender As Object, ByVal e As getChiaveAttivazioneCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420")>  _
    Public Class getChiaveAttivazioneCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws the call's error, or an exception if the call was cancelled, before the
                ' result is read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace
