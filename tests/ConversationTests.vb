''' <summary>
''' Tests that drive Form1 like a user against a conversation file in a temporary folder. They check
''' both the box and the file, decoding the file through destraducir. Start gives each test fresh
''' settings unless it passes False to keep the folder it has just set up, and FormTests closes
''' every form after each test. Timer ticks are raised by hand, so reading, sending, notices and
''' flood control run at known moments instead of on their intervals.
''' </summary>
Public Class ConversationTests
    Inherits FormTests

    ''' <summary>
    ''' A new random folder for each test instance, so one test's conversation file never reaches
    ''' another.
    ''' </summary>
    Private ReadOnly sala As String = IO.Path.Combine(Folder(), "sala.dbc")
    ''' <summary>
    ''' The line the tests expect at the top of a newly created conversation file.
    ''' </summary>
    Private Const cabecera As String = "--------Chat Dropbox v1.2--------" & vbNewLine

    ''' <summary>
    ''' Raising Timer7's tick after the click lets the file be checked straight away instead of
    ''' waiting for the timer.
    ''' </summary>
    Private Sub Send(ByVal chat As Form1, ByVal text As String)
        chat.TextBox2.Text = text
        chat.Button1.PerformClick()
        Raise(chat.Timer7, "OnTick", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub StartReopensThePermanentElseTheDefaultConversation()
        Dim otra As String = IO.Path.Combine(Folder(), "otra.dbc")
        ' Start() makes the fresh settings folder and a Form1 to encode with; the later Starts
        ' pass False so these settings stay.
        IO.File.WriteAllText(sala, Start().traducir("sala" & vbNewLine))
        IO.File.WriteAllText(otra, Forms.Form1.traducir("otra" & vbNewLine))
        IO.File.WriteAllText(Settings("chat permanente.archivo"), sala)
        IO.File.WriteAllText(Settings("chat predeterminado.archivo"), otra)
        CloseAll()
        ' With both settings present, the permanent conversation is the one shown.
        Assert.Equal("sala" & vbNewLine, Start(False).TextBox1.Text)
        CloseAll()
        IO.File.Delete(Settings("chat permanente.archivo"))
        ' Without the permanent setting, the default conversation is opened.
        Assert.Equal("otra" & vbNewLine, Start(False).TextBox1.Text)
        CloseAll()
        IO.File.Delete(otra)
        ' When the default points to a deleted file, the box falls back to the prompt to choose a
        ' shared folder.
        Assert.StartsWith("Seleccione una carpeta compartida", Start(False).TextBox1.Text)
    End Sub

    <Fact>
    Public Sub OpenCreatesANewConversationOpensADbcAndRefusesOtherFiles()
        Dim chat As Form1 = Start()
        ' A name without .dbc that does not exist shows no message box; Form1 adds the extension,
        ' creates the file with only the header and records it as the default conversation.
        Assert.Equal(0, Open(chat, sala.Replace(".dbc", "")))
        Assert.Equal(cabecera, Conversation(chat, sala))
        Assert.Equal(sala, IO.File.ReadAllText(Settings("chat predeterminado.archivo")))
        Assert.Equal(cabecera, chat.TextBox1.Text)

        Dim notas As String = IO.Path.Combine(Folder(), "notas.txt")
        IO.File.WriteAllText(notas, "notas")
        ' A file that is not .dbc shows one message box and removes the default-conversation
        ' setting.
        Assert.Equal(1, Open(chat, notas))
        Assert.False(IO.File.Exists(Settings("chat predeterminado.archivo")))

        IO.File.AppendAllText(sala, chat.traducir("maria dice: hola" & vbNewLine))
        ' Reopening an existing .dbc shows everything in it, including lines others appended, and
        ' records it as the default again.
        Assert.Equal(0, Open(chat, sala))
        Assert.Equal(cabecera & "maria dice: hola" & vbNewLine, chat.TextBox1.Text)
        Assert.Equal(sala, IO.File.ReadAllText(Settings("chat predeterminado.archivo")))
    End Sub

    <Fact>
    Public Sub TheFirstTickJoinsOnceThenReadsWhatOthersAppend()
        Dim chat As Form1 = Start()
        Open(chat, sala)
        ' The first tick writes the join notice and the second must not write another, so the file
        ' has two lines: the header and one notice.
        Raise(chat.Timer1, "OnTick", EventArgs.Empty)
        Raise(chat.Timer1, "OnTick", EventArgs.Empty)
        Dim lineas As String() = Conversation(chat, sala).Split({vbNewLine}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(2, lineas.Length)
        ' The notice holds the OS user name, then text after "ha entrado." that is matched only
        ' loosely.
        Assert.Matches("^--------" & Environment.UserName & " ha entrado\. .+--------$", lineas(1))

        IO.File.AppendAllText(sala, chat.traducir("maria dice: ¿Qué tal en Zaragoza?" & vbNewLine))
        ' Text appended by another writer shows at the end of the box on the next tick, right
        ' after the notice.
        Raise(chat.Timer1, "OnTick", EventArgs.Empty)
        Assert.EndsWith(lineas(1) & vbNewLine & "maria dice: ¿Qué tal en Zaragoza?" & vbNewLine, chat.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub EnviarAndTheCtrlKeyAppendTheMessage()
        Dim chat As Form1 = Start()
        Open(chat, sala)
        Send(chat, "Hola, Zoe")
        Assert.Equal("", chat.TextBox2.Text)
        chat.TextBox2.Text = "adiós" & vbNewLine & "hasta luego"
        ' Pressing Ctrl in the input box sends the same way as the button.
        Raise(chat.TextBox2, "OnPreviewKeyDown", New PreviewKeyDownEventArgs(Keys.ControlKey))
        Raise(chat.Timer7, "OnTick", EventArgs.Empty)
        Dim u As String = Environment.UserName
        ' Lines after the first of a multiline message are indented with six spaces instead of
        ' repeating the name, e.g. "adiós" then "hasta luego" become "u dice: adiós" and "
        ' hasta luego".
        Assert.Equal(cabecera & u & " dice: Hola, Zoe" & vbNewLine & u & " dice: adiós" & vbNewLine & "      hasta luego" & vbNewLine, Conversation(chat, sala))
    End Sub

    <Fact>
    Public Sub SendingWithNoConversationWarnsAndASixthMessageFloods()
        Dim chat As Form1 = Start()
        ' With no conversation open, each of the first five clicks shows one warning, and Timer7
        ' stays off.
        Assert.Equal(5, Dialogs(Sub()
                                    For i As Integer = 1 To 5
                                        chat.Button1.PerformClick()
                                    Next
                                End Sub))
        Assert.False(chat.Timer7.Enabled)
        Assert.True(chat.TextBox2.Enabled)
        ' The sixth click shows one more dialog and disables the input box until Timer3's tick
        ' enables it again.
        Assert.Equal(1, Dialogs(Sub() chat.Button1.PerformClick()))
        Assert.False(chat.TextBox2.Enabled)
        Raise(chat.Timer3, "OnTick", EventArgs.Empty)
        Assert.True(chat.TextBox2.Enabled)
    End Sub

    <Fact>
    Public Sub CodesSendWithoutTheUserNameAndDropTheJoinNotice()
        Dim chat As Form1 = Start()
        Open(chat, sala)
        ' "errorfin" typed before the first tick keeps the join notice out of the file.
        chat.TextBox2.Text = "errorfin"
        Raise(chat.Timer1, "OnTick", EventArgs.Empty)
        ' Typing "enviar sin usuario" shows one dialog; the next message then goes in as typed,
        ' with no name and no "dice:", and is in the file right after the click, with no Timer7
        ' tick.
        Assert.Equal(1, Dialogs(Sub() chat.TextBox2.Text = "enviar sin usuario"))
        chat.TextBox2.Text = "sin nombre"
        chat.Button1.PerformClick()
        Assert.Equal(cabecera & "sin nombre" & vbNewLine, Conversation(chat, sala))
    End Sub

    <Fact>
    Public Sub StillConnectedAndLeaveNotices()
        Dim chat As Form1 = Start()
        Open(chat, sala)
        Dim inicio As Inicio = Forms.Inicio
        ' Timer2's tick enables Timer6 and Timer6's tick disables it again; by exit, the
        ' still-connected notice is in the file.
        Raise(chat.Timer2, "OnTick", EventArgs.Empty)
        Assert.True(chat.Timer6.Enabled)
        Raise(chat.Timer6, "OnTick", EventArgs.Empty)
        Assert.False(chat.Timer6.Enabled)
        chat.SalirToolStripMenuItem.PerformClick()
        Dim u As String = Environment.UserName
        ' Exactly three lines: the header, the still-connected notice and the leave notice.
        Assert.Matches("^" & cabecera & "--------" & u & " sigue conectado\. .+--------\r\n--------" & u & " ha salido\. .+--------\r\n$", Conversation(chat, sala))
        ' Exit also disposes Inicio, the startup form that stays hidden.
        Assert.True(inicio.IsDisposed)

        'a conversation file that can't be written does not hold the close
        chat = Start(False)
        Open(chat, sala)
        inicio = Forms.Inicio
        Dim escrito As String = Conversation(chat, sala)
        ' The lock lets others only read, so writing the leave notice fails. It is released after
        ' five seconds, so if exit waited or retried, the notice would land in the file and the
        ' check below would fail.
        Using bloqueo As New IO.FileStream(sala, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            Task.Delay(5000).ContinueWith(Sub(t) bloqueo.Dispose())
            chat.SalirToolStripMenuItem.PerformClick()
            Assert.Equal(escrito, Conversation(chat, sala))
        End Using
        Assert.True(inicio.IsDisposed)
    End Sub

    <Fact>
    Public Sub NoticesSwitchedOffWriteNothing()
        FreshSettings()
        For Each opcion As String In {"entrada", "permanencia", "salida"}
            ' These notice settings are written before Form1 starts, because it reads them at
            ' start.
            IO.File.WriteAllText(Settings(opcion & ".boolean"), "False")
        Next
        Dim chat As Form1 = Start(False)
        Open(chat, sala)
        Dim inicio As Inicio = Forms.Inicio
        Raise(chat.Timer1, "OnTick", EventArgs.Empty)
        Raise(chat.Timer2, "OnTick", EventArgs.Empty)
        ' With the still-connected notice off, Timer2's tick leaves Timer6 disabled.
        Assert.False(chat.Timer6.Enabled)
        chat.SalirToolStripMenuItem.PerformClick()
        ' After joining, both ticks and exit, only the header is in the file.
        Assert.Equal(cabecera, Conversation(chat, sala))
        Assert.True(inicio.IsDisposed)
    End Sub

    <Fact>
    Public Sub TheEncodingReadsBackEachCharacterThatItCovers()
        ' A Form1 that is never shown is enough for the encoding.
        Dim chat As New Form1()
        ' Lowercase and uppercase letters with Ñ, accented vowels, digits and punctuation such as
        ' ¿ ¡ ✔; characters outside this set are not checked.
        Dim letras As String = "abcdefghijklmnñopqrstuvwxyz ABCDEFGHIJKLMNÑOPQRSTUVWXYZ ÁÉÍÓÚáéíóú 0123456789!()?¿¡.,:-✔/"
        ' The reversed copy after a line break checks that order and line breaks survive the round
        ' trip.
        Dim texto As String = letras & vbNewLine & StrReverse(letras)
        Dim codigo As String = chat.traducir(texto)
        ' The encoded text is made only of the characters < and >.
        Assert.Matches("^[<>]+$", codigo)
        Assert.Equal(texto, chat.destraducir(codigo))
        chat.Dispose()
    End Sub

End Class
