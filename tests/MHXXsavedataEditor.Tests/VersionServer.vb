''' <summary>Answers every request on a free local port with a fixed text.</summary>
Public Class VersionServer
    Private ReadOnly listener As New Net.HttpListener
    Public ReadOnly Url As String

    Public Sub New(body As String)
        ' The port is free when chosen; the listener then takes it.
        Url = "http://127.0.0.1:" & FreePort() & "/"
        listener.Prefixes.Add(Url)
        listener.Start()
        Dim bytes = Text.Encoding.UTF8.GetBytes(body)
        ' A background task answers each request in turn with the same bytes; GetContext blocks
        ' between requests.
        Threading.Tasks.Task.Run(Sub()
                                     Do
                                         Dim context = listener.GetContext()
                                         context.Response.OutputStream.Write(bytes, 0, bytes.Length)
                                         context.Response.Close()
                                     Loop
                                 End Sub)
    End Sub

    Public Shared Function FreePort() As Integer
        ' Port 0 lets the system pick an unused loopback port, which is read back and released.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
    End Function
End Class
