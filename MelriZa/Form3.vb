''' <summary>
''' Declares the Form3 class with an empty body that adds no fields, methods or handlers.
''' </summary>
Public Class Form3


End Class
