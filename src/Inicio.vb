Public Class Inicio
    Inherits System.Windows.Forms.Form

    Private Sub Inicio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'crear la carpeta de configuración y abrir el chat'
        IO.Directory.CreateDirectory(Form1.directorio)
        Form1.Show()
    End Sub

    Private Sub Inicio_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.Hide()
    End Sub

    Public Function conexiondisponible(ByVal url As String) As Boolean
        'el servidor responde a la dirección'
        Try
            Net.WebRequest.Create(url).GetResponse().Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function cargarweb(ByVal url As String) As String
        'texto de la dirección'
        Return New Net.WebClient().DownloadString(url)
    End Function

End Class
