' Stand-in for the code that lists laws and opens Form2, which is not in this project: a way to try
' Form5. It makes the links of drive C: (WindowsDrive), sets the article in Globals as Form2's
' caller does, and shows Form2. Its arguments: the product's name, the Arabic version folder
' (Gl_WantedVersionIs), FILE_NAME, ARTICLE and the article's Arabic text.
Imports MelriZa

Module Form2Caller
    Sub Main(ByVal args As String())
        WindowsDrive.MakeLinks(args(0))
        Gl_ProductNameIs = args(0)
        Gl_WantedVersionIs = args(1)
        FILE_NAME = args(2)
        ARTICLE = CInt(args(3))
        Gl_ArticleTextForCopyIs = args(4)
        Application.Run(New Form2())
    End Sub
End Module
