''' <summary>
''' English options dialog: it inherits Opciones, so loading, saving and applying stay the same, and
''' its constructor only replaces the captions.
''' </summary>
Public Class Options
    Inherits Opciones

    Public Sub New()
        'Opciones en inglés'
        CheckBox1.Text = "Minimize to the notification area"
        CheckBox2.Text = "Notify new messages"
        CheckBox3.Text = "Notice when I join the conversation"
        CheckBox4.Text = "Notice that I am still connected"
        CheckBox5.Text = "Notice when I leave"
        Label1.Text = "Conversation:"
        Label2.Text = "User:"
        Button1.Text = "OK"
        Me.Text = "Options"
    End Sub

End Class
