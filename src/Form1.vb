''' <summary>
''' Public class whose body declares no fields, methods or event handlers.
''' </summary>
Public Class Form1

End Class
