''' <summary>
''' Base about window; the About form inherits it and sets an English title.
''' </summary>
Public Class AcercaDe

End Class
