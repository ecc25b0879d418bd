''' <summary>
''' Declares the Form4 class with an empty body that defines no members or event handlers.
''' </summary>
Public Class Form4

End Class
