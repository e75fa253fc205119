''' <summary>
''' Base help window; the Help form inherits it and puts English text in.
''' </summary>
Public Class Ayuda

End Class
