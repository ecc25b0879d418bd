''' <summary>
''' The start: runs Form1, the main window.
''' </summary>
Module Program
    Sub Main()
        Application.Run(Form1)
    End Sub
End Module
