''' <summary>
''' Options dialog. On load it fills five check boxes and two text boxes from files in Form1's
''' settings folder. On OK it writes the same files, passes the values to Form1.aplicaropciones and
''' closes. Load expects the five .boolean files and usuario.texto to exist, which a first start of
''' Form1 creates.
''' </summary>
Public Class Opciones

    Private Sub Opciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'mostrar las opciones guardadas por Form1'
        Dim directorio As String = Form1.directorio
        ' Each file holds a Boolean's text such as True, which converts implicitly to Checked;
        ' text that does not convert throws.
        CheckBox1.Checked = IO.File.ReadAllText(directorio & "\minimizaran.boolean")
        CheckBox2.Checked = IO.File.ReadAllText(directorio & "\notificaciones.boolean")
        CheckBox3.Checked = IO.File.ReadAllText(directorio & "\entrada.boolean")
        CheckBox4.Checked = IO.File.ReadAllText(directorio & "\permanencia.boolean")
        CheckBox5.Checked = IO.File.ReadAllText(directorio & "\salida.boolean")
        ' The permanent conversation wins over the default one, the same order the program follows
        ' at start.
        If IO.File.Exists(directorio & "\chat permanente.archivo") Then
            TextBox1.Text = IO.File.ReadAllText(directorio & "\chat permanente.archivo")
        ElseIf IO.File.Exists(directorio & "\chat predeterminado.archivo") Then
            TextBox1.Text = IO.File.ReadAllText(directorio & "\chat predeterminado.archivo")
        End If
        TextBox2.Text = IO.File.ReadAllText(directorio & "\usuario.texto")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'guardar y aplicar las opciones'
        Dim directorio As String = Form1.directorio
        IO.File.WriteAllText(directorio & "\minimizaran.boolean", CheckBox1.Checked)
        IO.File.WriteAllText(directorio & "\notificaciones.boolean", CheckBox2.Checked)
        IO.File.WriteAllText(directorio & "\entrada.boolean", CheckBox3.Checked)
        IO.File.WriteAllText(directorio & "\permanencia.boolean", CheckBox4.Checked)
        IO.File.WriteAllText(directorio & "\salida.boolean", CheckBox5.Checked)
        ' The permanent file is written on each OK, even when empty, so from then on it shadows
        ' the default conversation at the next load.
        IO.File.WriteAllText(directorio & "\chat permanente.archivo", TextBox1.Text)
        IO.File.WriteAllText(directorio & "\usuario.texto", TextBox2.Text)
        ' The files are on disk before Form1 is told, and Form1 acts on the values at once.
        Form1.aplicaropciones(CheckBox1.Checked, CheckBox2.Checked, CheckBox3.Checked, _
                              CheckBox4.Checked, CheckBox5.Checked, TextBox1.Text, TextBox2.Text)
        Me.Close()
    End Sub

End Class
