Public Class About
    Inherits AcercaDe

    Public Sub New()
        'Acerca de en inglés'
        Me.Text = "About"
    End Sub

End Class
