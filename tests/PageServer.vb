Imports System.Net

''' <summary>Serves fixed pages on 127.0.0.1 for the tests, on a free port.</summary>
Class PageServer
    Implements IDisposable

    ReadOnly listener As New HttpListener()
    ReadOnly pages As New Dictionary(Of String, Byte())
    Public ReadOnly Root As String

    Sub New()
        ' Binding to port 0 lets the system pick a free port; the probe is stopped again so the
        ' HttpListener can take that port.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        ' The root ends with a slash, as HttpListener prefixes must, and tests append page names
        ' to it.
        Root = "http://127.0.0.1:" & port & "/"
        listener.Prefixes.Add(Root)
        listener.Start()
        ' Serve runs on a pool thread and loops until Dispose closes the listener.
        Threading.Tasks.Task.Run(AddressOf Serve)
    End Sub

    Sub Add(path As String, body As Byte())
        ' Keys are absolute paths such as /item.html; pages should be added before they are
        ' requested, as Serve reads the same dictionary.
        pages(path) = body
    End Sub

    Sub Serve()
        While listener.IsListening
            Dim context As HttpListenerContext
            Try
                ' GetContext throws once Dispose has closed the listener, and the catch ends the
                ' loop.
                context = listener.GetContext()
            Catch
                Exit While
            End Try
            Dim body As Byte() = Nothing
            ' Matching on AbsolutePath ignores any query string; an unknown path gets an empty
            ' 404.
            If pages.TryGetValue(context.Request.Url.AbsolutePath, body) Then
                context.Response.OutputStream.Write(body, 0, body.Length)
            Else
                context.Response.StatusCode = 404
            End If
            context.Response.Close()
        End While
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        listener.Close()
    End Sub
End Class
