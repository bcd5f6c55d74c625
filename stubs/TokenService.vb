' Stand-in for the local token service that TokenSetting sends its token to.
' Listens on localhost at the port on its command line (3500 by default).
' GET /token/<token> sets that token, prints it and answers 200; anything else answers 404.
Module TokenService
    Sub Main(args As String())
        Dim listener As New System.Net.HttpListener
        listener.Prefixes.Add("http://localhost:" & If(args.Length > 0, args(0), "3500") & "/")
        listener.Start()
        Do
            Dim context = listener.GetContext()
            Dim path = context.Request.Url.AbsolutePath
            Dim body = "not found"
            context.Response.StatusCode = 404
            If context.Request.HttpMethod = "GET" AndAlso path.StartsWith("/token/") Then
                Dim token = Uri.UnescapeDataString(path.Substring(7))
                Console.WriteLine(token)
                body = "token set: " & token
                context.Response.StatusCode = 200
            End If
            Dim bytes = Text.Encoding.UTF8.GetBytes(body)
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Sub
End Module
