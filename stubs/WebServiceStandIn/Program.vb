Imports System.Net

''' <summary>
''' Stand-in for the two outside servers the program talks to, on HttpListener at 127.0.0.1: the
''' registration web service (Registration.vb) and the classified-ads feed site (FeedSite.vb).
''' Usage: WebServiceStandIn.exe [port]   (default 8765). Data: ServiceData.xml and Listings.txt
''' beside the exe.
''' </summary>
Module Program

    Sub Main(ByVal args As String())
        Dim port As Integer = 8765
        If args.Length > 0 Then port = CInt(args(0))
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Registration.Load(IO.Path.Combine(folder, "ServiceData.xml"))
        FeedSite.Load(IO.Path.Combine(folder, "Listings.txt"))
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("WebServiceStandIn listening on http://127.0.0.1:" & port & "/")
        Do
            Dim ctx As HttpListenerContext = listener.GetContext
            Try
                If ctx.Request.Url.AbsolutePath.EndsWith("/Registration.asmx", StringComparison.OrdinalIgnoreCase) Then
                    Registration.Answer(ctx)
                Else
                    FeedSite.Answer(ctx)
                End If
            Catch ex As Exception
                Console.WriteLine(ex.ToString)
                ctx.Response.StatusCode = 500
            End Try
            ctx.Response.Close()
        Loop
    End Sub

    Sub Reply(ByVal ctx As HttpListenerContext, ByVal status As Integer, ByVal contentType As String, ByVal body As String)
        Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(body)
        ctx.Response.StatusCode = status
        ctx.Response.ContentType = contentType
        ctx.Response.ContentLength64 = bytes.Length
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub

End Module
