' STAND-IN for the author's update server, which can't be had here. It answers every GET on
' http://127.0.0.1:<port>/ with the text of a file (default version.txt, port 8765), read anew for
' each request, so editing the file changes the "newest version" that versionCheck sees.
' Usage: dotnet run --project stubs/updateServer -- [file] [port]
Module Program
    Sub Main(args As String())
        Dim file As String = If(args.Length > 0, args(0), "version.txt")
        Dim port As String = If(args.Length > 1, args(1), "8765")
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("serving " & Path.GetFullPath(file) & " on http://127.0.0.1:" & port & "/")
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim body As Byte() = Encoding.UTF8.GetBytes(System.IO.File.ReadAllText(file))
            context.Response.ContentType = "text/plain; charset=utf-8"
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Loop
    End Sub
End Module
