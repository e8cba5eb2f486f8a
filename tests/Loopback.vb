Imports System.Net

''' <summary>
''' A page server on 127.0.0.1 that remembers the path and User-Agent of each request.
''' </summary>
Public Class Loopback
    Implements IDisposable

    Private e_listener As HttpListener
    ''' <summary>
    ''' Each entry is {path, User-Agent}, queued from the listener's callback threads; the
    ''' concurrent queue lets AgentOf read while requests keep arriving.
    ''' </summary>
    Public ReadOnly Requests As New Collections.Concurrent.ConcurrentQueue(Of String())
    Public ReadOnly Address As String

    Public Sub New()
        ' A TcpListener on port 0 makes the system pick a free port, which is released again for
        ' the HttpListener to use.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Address = "http://127.0.0.1:" & port & "/"
        e_listener = New HttpListener()
        e_listener.Prefixes.Add(Address)
        e_listener.Start()
        ' One context is awaited at a time, and Serve starts the next wait after each request.
        e_listener.BeginGetContext(AddressOf Serve, Nothing)
    End Sub

    Private Sub Serve(ByVal result As IAsyncResult)
        Dim context As HttpListenerContext
        Try
            ' EndGetContext throws once Dispose has closed the listener, and returning there ends
            ' the chain of callbacks.
            context = e_listener.EndGetContext(result)
        Catch ex As Exception
            Return
        End Try
        ' The next wait starts before this request is answered, so a following request does not
        ' have to wait for this response to be written.
        e_listener.BeginGetContext(AddressOf Serve, Nothing)
        Requests.Enqueue(New String() {context.Request.Url.AbsolutePath, context.Request.UserAgent})
        ' Every path gets a small, complete page whose title is that path, so the browser finishes
        ' loading any address.
        Dim data As Byte() = Text.Encoding.UTF8.GetBytes("<html><head><title>" & context.Request.Url.AbsolutePath & "</title></head></html>")
        context.Response.ContentType = "text/html; charset=utf-8"
        context.Response.OutputStream.Write(data, 0, data.Length)
        context.Response.Close()
    End Sub

    ''' <summary>
    ''' The User-Agent of the last request for path.
    ''' </summary>
    Public Function AgentOf(ByVal path As String) As String
        ' Gives Nothing when no request for the path has arrived.
        Return Requests.Where(Function(r) r(0) = path).Select(Function(r) r(1)).LastOrDefault()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        e_listener.Close()
    End Sub
End Class
