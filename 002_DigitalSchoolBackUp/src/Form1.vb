''' <summary>
''' Declares Form1 with an empty body that adds no members or event handlers.
''' </summary>
Public Class Form1

End Class
