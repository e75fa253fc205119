''' <summary>
''' Test that runs MessageServer on a free local port in a background thread and sends Form1's web
''' requests to it through the default proxy, so the server URLs inside Form1 stay as they are.
''' Message files numbered from 1 sit in a subfolder of a temporary folder. The test checks what
''' Timer4's tick, after each opening of a conversation, appends from them.
''' </summary>
Public Class ServerTests
    Inherits FormTests

    <Fact>
    Public Sub EachServerMessageIsAppendedOnceWhenAConversationOpens()
        Dim mensajes As String = Folder()
        IO.Directory.CreateDirectory(IO.Path.Combine(mensajes, "Chat Dropbox"))
        IO.File.WriteAllText(IO.Path.Combine(mensajes, "Chat Dropbox", "mensajechat1.texto"), "Bienvenidos")
        IO.File.WriteAllText(IO.Path.Combine(mensajes, "Chat Dropbox", "mensajechat2.texto"), "Nueva versión")
        ' Port 0 lets the OS choose a free port; the listener stops at once so MessageServer can
        ' bind the same number.
        Dim puerto As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        puerto.Start()
        Dim numero As Integer = CType(puerto.LocalEndpoint, Net.IPEndPoint).Port
        puerto.Stop()
        ' IsBackground lets the test process end while Serve's endless loop is still waiting in
        ' GetContext.
        Dim servidor As New Threading.Thread(Sub() MessageServer.Serve(mensajes, numero)) With {.IsBackground = True}
        servidor.Start()
        ' Gives Serve time to start listening before the first request.
        Threading.Thread.Sleep(500)

        Dim chat As Form1 = Start()
        Dim sala As String = IO.Path.Combine(Folder(), "sala.dbc")
        Dim cabecera As String = "--------Chat Dropbox v1.2--------" & vbNewLine
        ' Any WebRequest without its own proxy now reaches the local server, which serves the file
        ' named by the requested URL's path.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:" & numero & "/")
        Try
            Open(chat, sala)
            Raise(chat.Timer4, "OnTick", EventArgs.Empty)
            ' Each message is written as its text, "(m" plus its number and ")", eight spaces and
            ' a line break, e.g. "Tercero(m3)" then the spaces.
            Dim esperado As String = cabecera & "Bienvenidos(m1)        " & vbNewLine & "Nueva versión(m2)        " & vbNewLine
            Assert.Equal(esperado, Conversation(chat, sala))
            ' Reopening must not append messages already written, so the file stays the same.
            Open(chat, sala)
            Raise(chat.Timer4, "OnTick", EventArgs.Empty)
            Assert.Equal(esperado, Conversation(chat, sala))
            ' A new numbered file is appended alone at the next opening.
            IO.File.WriteAllText(IO.Path.Combine(mensajes, "Chat Dropbox", "mensajechat3.texto"), "Tercero")
            Open(chat, sala)
            Raise(chat.Timer4, "OnTick", EventArgs.Empty)
            esperado &= "Tercero(m3)        " & vbNewLine
            Assert.Equal(esperado, Conversation(chat, sala))
            'a conversation file that can't be written now gets the message at the next opening, and doesn't hold the window
            IO.File.WriteAllText(IO.Path.Combine(mensajes, "Chat Dropbox", "mensajechat4.texto"), "Cuarto")
            ' While the file is locked for writing, message 4 is not appended and the tick returns
            ' instead of blocking; the next opening adds it.
            Using bloqueo As New IO.FileStream(sala, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
                Task.Delay(5000).ContinueWith(Sub(t) bloqueo.Dispose())
                Open(chat, sala)
                Raise(chat.Timer4, "OnTick", EventArgs.Empty)
                Assert.Equal(esperado, Conversation(chat, sala))
            End Using
            Open(chat, sala)
            Raise(chat.Timer4, "OnTick", EventArgs.Empty)
            esperado &= "Cuarto(m4)        " & vbNewLine
            Assert.Equal(esperado, Conversation(chat, sala))
        Finally
            ' Cleared in Finally so later tests make direct requests even when an assertion fails.
            Net.WebRequest.DefaultWebProxy = Nothing
        End Try
        'with no server, nothing happens
        IO.File.Delete(IO.Path.Combine(mensajes, "Chat Dropbox", "mensajechat1.texto"))
        ' The local folder no longer matters once the proxy is gone, so the file must stay as it
        ' was after message 4.
        Open(chat, sala)
        Raise(chat.Timer4, "OnTick", EventArgs.Empty)
        Assert.Equal(cabecera & "Bienvenidos(m1)        " & vbNewLine & "Nueva versión(m2)        " & vbNewLine & "Tercero(m3)        " & vbNewLine & "Cuarto(m4)        " & vbNewLine, Conversation(chat, sala))
    End Sub

End Class
