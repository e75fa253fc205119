'Drives the program's forms as a person would, on a fresh settings folder each time.
Friend Module Harness

    Public ReadOnly Property Forms As My.MyProject.MyForms
        Get
            Return My.MyProject.Forms
        End Get
    End Property

    'a new folder for ApplicationData ($XDG_CONFIG_HOME under Mono), with Form1's settings folder in it
    Public Sub FreshSettings()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Folder())
        IO.Directory.CreateDirectory(Settings(""))
    End Sub

    'starts the program as My.Application does, through its main form Inicio
    Public Function Start(Optional ByVal fresh As Boolean = True) As Form1
        If fresh Then FreshSettings()
        Forms.Inicio.Show()
        Application.DoEvents()
        Return Forms.Form1
    End Function

    Public Function Folder() As String
        Return IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
    End Function

    Public Function Settings(ByVal name As String) As String
        Return IO.Path.Combine(Environment.GetEnvironmentVariable("XDG_CONFIG_HOME"), "Elvetia Software", "Chat Dropbox", name)
    End Function

    'calls a component's protected On... method, as a click, a key, a tick or a dialog's button does
    Public Sub Raise(ByVal component As Object, ByVal method As String, ByVal e As EventArgs)
        component.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(component, {e})
    End Sub

    'runs an action and closes each modal dialog or message box that it shows; returns how many it showed
    Public Function Dialogs(ByVal action As Action) As Integer
        Dim shown As Integer = 0
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                        shown += 1
                                        f.DialogResult = DialogResult.Cancel
                                    Next
                                End Sub
        closer.Start()
        action()
        closer.Dispose()
        Return shown
    End Function

    'Archivo > Abrir Conversación, then the dialog's Open with the given name; returns the message boxes shown
    Public Function Open(ByVal chat As Form1, ByVal path As String) As Integer
        Dialogs(Sub() chat.AbrirConversaciónToolStripMenuItem.PerformClick())
        chat.OpenFileDialog1.FileName = path
        Return Dialogs(Sub() Raise(chat.OpenFileDialog1, "OnFileOk", New ComponentModel.CancelEventArgs()))
    End Function

    'pumps messages until the window manager has done what was asked, for 5 s at most
    Public Sub WaitFor(ByVal done As Func(Of Boolean))
        Dim hasta As Date = Date.Now.AddSeconds(5)
        Do Until done() OrElse Date.Now > hasta
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    Public Function Conversation(ByVal chat As Form1, ByVal path As String) As String
        Return chat.destraducir(IO.File.ReadAllText(path))
    End Function

    Public Sub CloseAll()
        Application.DoEvents()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            'Mono's NotifyIcon does not join its form's components, so it is disposed by itself
            If TypeOf f Is Form1 Then DirectCast(f, Form1).NotifyIcon1.Dispose()
            f.Dispose()
        Next
        Forms.Inicio = Nothing
        Application.DoEvents()
    End Sub

End Module

Public MustInherit Class FormTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

End Class
