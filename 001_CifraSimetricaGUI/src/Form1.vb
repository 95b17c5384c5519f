''' <summary>
''' Declares a class whose body adds no fields, methods or behavior.
''' </summary>
Public Class Form1

End Class
