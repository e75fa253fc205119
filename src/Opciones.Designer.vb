<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Opciones
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(12, 12)
        Me.CheckBox1.Size = New System.Drawing.Size(360, 20)
        Me.CheckBox1.Text = "Minimizar al área de notificación"
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(12, 36)
        Me.CheckBox2.Size = New System.Drawing.Size(360, 20)
        Me.CheckBox2.Text = "Notificaciones de mensajes nuevos"
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(12, 60)
        Me.CheckBox3.Size = New System.Drawing.Size(360, 20)
        Me.CheckBox3.Text = "Avisar al entrar en la conversación"
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(12, 84)
        Me.CheckBox4.Size = New System.Drawing.Size(360, 20)
        Me.CheckBox4.Text = "Avisar de que sigo conectado"
        '
        'CheckBox5
        '
        Me.CheckBox5.Location = New System.Drawing.Point(12, 108)
        Me.CheckBox5.Size = New System.Drawing.Size(360, 20)
        Me.CheckBox5.Text = "Avisar al salir"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 138)
        Me.Label1.Size = New System.Drawing.Size(360, 16)
        Me.Label1.Text = "Conversación:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 156)
        Me.TextBox1.Size = New System.Drawing.Size(360, 20)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 184)
        Me.Label2.Size = New System.Drawing.Size(360, 16)
        Me.Label2.Text = "Usuario:"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(12, 202)
        Me.TextBox2.Size = New System.Drawing.Size(360, 20)
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(290, 232)
        Me.Button1.Size = New System.Drawing.Size(82, 26)
        Me.Button1.Text = "Aceptar"
        '
        'Opciones
        '
        Me.AcceptButton = Me.Button1
        Me.ClientSize = New System.Drawing.Size(384, 270)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.CheckBox1, Me.CheckBox2, Me.CheckBox3, Me.CheckBox4, Me.CheckBox5, _
                                                                 Me.Label1, Me.TextBox1, Me.Label2, Me.TextBox2, Me.Button1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Opciones"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button

End Class
