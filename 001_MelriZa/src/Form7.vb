''' <summary>
''' Partial with Form7.Designer.vb, which declares its controls and Dispose.
''' </summary>
Public Class Form7

End Class
