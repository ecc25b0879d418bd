''' <summary>
''' Partial with Form5.Designer.vb, which declares its controls and Dispose.
''' </summary>
Public Class Form5

End Class
