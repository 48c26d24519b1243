''' <summary>
''' An empty form class that adds no members or event handlers.
''' </summary>
Public Class Form1

End Class
