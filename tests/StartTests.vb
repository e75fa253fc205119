''' <summary>
''' Tests for what a first start writes to the settings folder, for the options dialog saving and
''' applying settings, and for the help and about windows in both languages. Each test begins with
''' fresh settings through Start, so each sees a first start.
''' </summary>
Public Class StartTests
    Inherits FormTests

    <Fact>
    Public Sub StartFillsAFreshSettingsFolderAndPrompts()
        Dim chat As Form1 = Start()
        Dim inicio As Inicio = Forms.Inicio
        ' A first start writes each of the five switches as True, the language as Español and the
        ' user as the OS user name.
        For Each opcion As String In {"entrada", "permanencia", "salida", "minimizaran", "notificaciones"}
            Assert.Equal("True", IO.File.ReadAllText(Settings(opcion & ".boolean")))
        Next
        Assert.Equal("Español", IO.File.ReadAllText(Settings("idioma.texto")))
        Assert.Equal(Environment.UserName, IO.File.ReadAllText(Settings("usuario.texto")))
        Assert.True(chat.Visible)
        ' With no conversation chosen, the box shows the prompt, naming the menu path to open one.
        Assert.Equal("Seleccione una carpeta compartida de DropBox para iniciar una conversación." & vbNewLine & "Archivo>Abrir Conversación", chat.TextBox1.Text)
        chat.SalirToolStripMenuItem.PerformClick()
        ' Exit with no conversation open still disposes the hidden Inicio form.
        Assert.True(inicio.IsDisposed)
    End Sub

    <Fact>
    Public Sub OptionsShowSaveAndApplyTheSettings()
        Dim chat As Form1 = Start()
        Dim sala As String = IO.Path.Combine(Folder(), "sala.dbc")
        ' Written encoded so the file reads as an existing conversation when chosen as the
        ' permanent one.
        IO.File.WriteAllText(sala, chat.traducir("--------Chat Dropbox v1.2--------" & vbNewLine))
        chat.OpcionesToolStripMenuItem.PerformClick()
        ' The menu shows the default instance, so its controls can be read and set through
        ' Forms.Opciones.
        Dim opciones As Opciones = Forms.Opciones
        Assert.True(opciones.CheckBox3.Checked)
        Assert.Equal(Environment.UserName, opciones.TextBox2.Text)
        opciones.CheckBox3.Checked = False
        opciones.TextBox1.Text = sala
        opciones.TextBox2.Text = "ana"
        ' OK writes the files, then closes and disposes the dialog.
        opciones.Button1.PerformClick()
        Assert.True(opciones.IsDisposed)
        Assert.Equal("False", IO.File.ReadAllText(Settings("entrada.boolean")))
        Assert.Equal(sala, IO.File.ReadAllText(Settings("chat permanente.archivo")))
        Assert.Equal("ana", IO.File.ReadAllText(Settings("usuario.texto")))

        'Form1 acts on them at once: no join notice, messages under the new name
        Raise(chat.Timer1, "OnTick", EventArgs.Empty)
        ' The tick above wrote no join notice because it is now off, and this message goes out
        ' under the new name.
        chat.TextBox2.Text = "hola"
        chat.Button1.PerformClick()
        Raise(chat.Timer7, "OnTick", EventArgs.Empty)
        Assert.Equal("--------Chat Dropbox v1.2--------" & vbNewLine & "ana dice: hola" & vbNewLine, Conversation(chat, sala))

        ' Opening the options again shows the saved values, with the permanent conversation in
        ' TextBox1.
        chat.OpcionesToolStripMenuItem.PerformClick()
        Assert.False(Forms.Opciones.CheckBox3.Checked)
        Assert.Equal(sala, Forms.Opciones.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub HelpOpensInEachLanguage()
        Dim chat As Form1 = Start()
        ' In Spanish the menu item opens Ayuda; after switching language the same item opens Help.
        chat.AyudaToolStripMenuItem1.PerformClick()
        Assert.True(Forms.Ayuda.Visible)
        Assert.Contains("Archivo>Abrir Conversación", Forms.Ayuda.TextBox1.Text)
        chat.LanguageEnglishToolStripMenuItem.PerformClick()
        chat.AyudaToolStripMenuItem1.PerformClick()
        Assert.True(Forms.Help.Visible)
        Assert.Contains("File>Open Conversation", Forms.Help.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub AboutNamesTheProgramVersionAndMakerInEachLanguage()
        Dim chat As Form1 = Start()
        chat.AcercaDeToolStripMenuItem.PerformClick()
        Assert.True(Forms.AcercaDe.Visible)
        Assert.Equal("Chat Dropbox v1.2" & vbNewLine & vbNewLine & "Elvetia Software", Forms.AcercaDe.Label1.Text)
        chat.LanguageEnglishToolStripMenuItem.PerformClick()
        chat.AcercaDeToolStripMenuItem.PerformClick()
        Assert.Equal("About", Forms.About.Text)
        ' Both languages show the same label because About only changes the title.
        Assert.Equal(Forms.AcercaDe.Label1.Text, Forms.About.Label1.Text)
    End Sub

End Class
