'Stand-in for the chat's message server, which can't be had here: it serves over HTTP, on this
'machine, the files of a folder by the URL's path (404 for what the folder lacks). The program
'reaches it through the http_proxy setting, so the server's URL in Form1 stays as it is.
'Use: mono MessageServer.exe FOLDER PORT
Public Module MessageServer

    Public Sub Main(ByVal args As String())
        Serve(args(0), args(1))
    End Sub

    Public Sub Serve(ByVal carpeta As String, ByVal puerto As String)
        Dim servidor As New Net.HttpListener()
        servidor.Prefixes.Add("http://*:" & puerto & "/")
        servidor.Start()
        Do
            Dim contexto As Net.HttpListenerContext = servidor.GetContext()
            Dim fichero As String = IO.Path.Combine(carpeta, Uri.UnescapeDataString(contexto.Request.Url.AbsolutePath).TrimStart("/"c))
            If IO.File.Exists(fichero) Then
                Dim datos As Byte() = IO.File.ReadAllBytes(fichero)
                contexto.Response.OutputStream.Write(datos, 0, datos.Length)
            Else
                contexto.Response.StatusCode = 404
            End If
            contexto.Response.Close()
        Loop
    End Sub

End Module
