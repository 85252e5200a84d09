''' <summary>
''' Stand-in for the maker's download server (http://software-maker.example/), which can't be
''' had here. Serves the files of a folder by URL path on a port, for clients that reach it
''' through the standard proxy setting (http_proxy), so their requests carry the maker's host
''' name. GET sends the file; HEAD answers 200 for "/" and for a file; anything else is 404.
''' Usage: UpdateServer.exe PORT FOLDER
''' </summary>
Module Program

    Sub Main(args As String())
        Dim port = args(0)
        Dim folder = Path.GetFullPath(args(1))
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://*:" & port & "/")
        listener.Start()
        Console.WriteLine("UpdateServer: serving " & folder & " on port " & port)

        Do
            Dim context = listener.GetContext()
            Dim urlPath = Uri.UnescapeDataString(context.Request.Url.AbsolutePath)
            Dim file = Path.Combine(folder, urlPath.TrimStart("/"c))
            Dim response = context.Response

            If IO.File.Exists(file) Then
                response.StatusCode = 200
                If context.Request.HttpMethod = "GET" Then
                    Dim data = IO.File.ReadAllBytes(file)
                    response.ContentLength64 = data.Length
                    response.OutputStream.Write(data, 0, data.Length)
                End If
            ElseIf urlPath = "/" AndAlso context.Request.HttpMethod = "HEAD" Then
                response.StatusCode = 200
            Else
                response.StatusCode = 404
            End If

            Console.WriteLine(context.Request.HttpMethod & " " & urlPath & " " & response.StatusCode)
            response.Close()
        Loop
    End Sub

End Module
