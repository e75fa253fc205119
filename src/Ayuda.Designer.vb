<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ayuda
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Multiline = True
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Text = _
            "Chat Dropbox guarda la conversación en un archivo .dbc dentro de una carpeta compartida de Dropbox." & vbNewLine & vbNewLine & _
            "Archivo>Abrir Conversación: elija un archivo .dbc para entrar en esa conversación, o escriba un nombre nuevo para crearla." & vbNewLine & _
            "Enviar: escriba el mensaje abajo y pulse Enviar o la tecla Ctrl." & vbNewLine & _
            "Archivo>Guardar Conversación: guarda el texto de la conversación en un archivo .txt." & vbNewLine & _
            "Configuración>Fuente: cambia la letra y el color de la conversación." & vbNewLine & _
            "Configuración>Opciones: minimizar al área de notificación, notificaciones, avisos de entrada, permanencia y salida, la conversación y el usuario." & vbNewLine & _
            "Idioma: cambia entre Español e English."
        '
        'Ayuda
        '
        Me.ClientSize = New System.Drawing.Size(480, 240)
        Me.Controls.Add(Me.TextBox1)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ayuda"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

End Class
