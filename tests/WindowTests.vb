''' <summary>
''' Tests for Form1's window features: saving the shown conversation, the font dialog, switching
''' language and keeping it for the next start, and hiding to the notification area when minimized.
''' Dialog events, ticks and clicks are raised by hand, and settings come from a fresh folder unless
''' Start(False) keeps the one just set up.
''' </summary>
Public Class WindowTests
    Inherits FormTests

    <Fact>
    Public Sub SaveWritesTheShownConversation()
        Dim chat As Form1 = Start()
        Dim sala As String = IO.Path.Combine(Folder(), "sala.dbc")
        Open(chat, sala)
        ' Two lines appended as another writer would add them; the ticks then bring them into the
        ' box.
        IO.File.AppendAllText(sala, chat.traducir("maria dice: hola" & vbNewLine & "ana dice: adiós" & vbNewLine))
        Raise(chat.Timer1, "OnTick", EventArgs.Empty)
        Raise(chat.Timer1, "OnTick", EventArgs.Empty)
        Dim copia As String = IO.Path.Combine(Folder(), "copia.txt")
        ' The old copy is overwritten, not appended to, since the file ends up equal to the box.
        IO.File.WriteAllText(copia, "copia anterior")
        chat.SaveFileDialog1.FileName = copia
        ' Raising OnFileOk directly uses the file name set above without opening the dialog.
        Raise(chat.SaveFileDialog1, "OnFileOk", New ComponentModel.CancelEventArgs())
        Assert.Contains("ana dice: adiós", chat.TextBox1.Text)
        Assert.Equal(chat.TextBox1.Text, IO.File.ReadAllText(copia))
    End Sub

    <Fact>
    Public Sub FontAndItsApplyChangeTheConversationBox()
        Dim chat As Form1 = Start()
        chat.FontDialog1.Font = New Drawing.Font(Drawing.FontFamily.GenericSerif, 16)
        chat.FontDialog1.Color = Drawing.Color.Blue
        ' Apply sets font and colour while the dialog stays open.
        Raise(chat.FontDialog1, "OnApply", EventArgs.Empty)
        'Mono's dialog disposes its font when another one is chosen in it: the box keeps a font of its own
        chat.FontDialog1.Font.Dispose()
        Assert.Equal(16.0F, chat.TextBox1.Font.Size)
        ' A positive height shows that the box's font still works after the dialog's font is
        ' disposed.
        Assert.True(chat.TextBox1.Font.GetHeight() > 0)
        Assert.Equal(Drawing.Color.Blue, chat.TextBox1.ForeColor)
        chat.FontDialog1.Font = New Drawing.Font(Drawing.FontFamily.GenericMonospace, 10)
        chat.FontDialog1.Color = Drawing.Color.Red
        ' Through the menu the dialog shows once; the harness cancels it, yet the box still takes
        ' the dialog's font and colour.
        Assert.Equal(1, Dialogs(Sub() chat.FuenteToolStripMenuItem.PerformClick()))
        Assert.Equal(10.0F, chat.TextBox1.Font.Size)
        Assert.Equal(Drawing.Color.Red, chat.TextBox1.ForeColor)
    End Sub

    <Fact>
    Public Sub LanguageSwitchesTheTextsAndHoldsAtTheNextStart()
        Dim chat As Form1 = Start()
        ' The English item toggles: the first click switches to English, the next one back to
        ' Spanish, and each click writes idioma.texto.
        chat.LanguageEnglishToolStripMenuItem.PerformClick()
        Assert.Equal("Send", chat.Button1.Text)
        Assert.Equal("English", IO.File.ReadAllText(Settings("idioma.texto")))
        CloseAll()
        chat = Start(False)
        ' At the next start the saved language is applied to the menus and to the prompt in the
        ' box.
        Assert.Equal("Language: English", chat.IdiomaEspañolToolStripMenuItem.Text)
        Assert.Equal("File", chat.ArchivoToolStripMenuItem.Text)
        Assert.StartsWith("Open a sync Dropbox folder", chat.TextBox1.Text)
        chat.LanguageEnglishToolStripMenuItem.PerformClick()
        Assert.Equal("Enviar", chat.Button1.Text)
        Assert.Equal("Español", IO.File.ReadAllText(Settings("idioma.texto")))
        CloseAll()
        Assert.Equal("Archivo", Start(False).ArchivoToolStripMenuItem.Text)
    End Sub

    <Fact>
    Public Sub MinimisedGoesToTheNotificationAreaAndAClickBringsItBack()
        Dim chat As Form1 = Start()
        chat.WindowState = FormWindowState.Minimized
        ' The window manager minimizes asynchronously, so the test waits before the tick.
        WaitFor(Function() chat.WindowState = FormWindowState.Minimized)
        ' Timer5's tick hides the minimized window; a click on the tray icon shows it again and
        ' brings it back to Normal.
        Raise(chat.Timer5, "OnTick", EventArgs.Empty)
        Assert.False(chat.Visible)
        Raise(chat.NotifyIcon1, "OnClick", EventArgs.Empty)
        Assert.True(chat.Visible)
        WaitFor(Function() chat.WindowState = FormWindowState.Normal)
        Assert.Equal(FormWindowState.Normal, chat.WindowState)
    End Sub

    <Fact>
    Public Sub MinimizaranOffLeavesTheWindowAsItIs()
        FreshSettings()
        ' With minimizaran off, the same tick leaves the minimized window visible.
        IO.File.WriteAllText(Settings("minimizaran.boolean"), "False")
        Dim chat As Form1 = Start(False)
        chat.WindowState = FormWindowState.Minimized
        WaitFor(Function() chat.WindowState = FormWindowState.Minimized)
        Raise(chat.Timer5, "OnTick", EventArgs.Empty)
        Assert.True(chat.Visible)
    End Sub

End Class
