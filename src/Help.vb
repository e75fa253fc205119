''' <summary>
''' English help window: it inherits the Ayuda form, so it has the same controls, and its
''' constructor replaces the help box's text and the window title with English ones.
''' </summary>
Public Class Help
    Inherits Ayuda

    ''' <summary>
    ''' The implicit MyBase.New() runs before these lines, so whatever Ayuda's constructor puts in
    ''' TextBox1 is overwritten here.
    ''' </summary>
    Public Sub New()
        'Ayuda en inglés'
        TextBox1.Text = _
            "Chat Dropbox keeps the conversation in a .dbc file inside a shared Dropbox folder." & vbNewLine & vbNewLine & _
            "File>Open Conversation: choose a .dbc file to join that conversation, or type a new name to create it." & vbNewLine & _
            "Send: type the message below and press Send or the Ctrl key." & vbNewLine & _
            "File>Save Conversation: saves the text of the conversation to a .txt file." & vbNewLine & _
            "Settings>Font: changes the font and colour of the conversation." & vbNewLine & _
            "Settings>Options: minimize to the notification area, notifications, join, still connected and leave notices, the conversation and the user." & vbNewLine & _
            "Language: switches between Español and English."
        Me.Text = "Help"
    End Sub

End Class
