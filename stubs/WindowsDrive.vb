' Stand-in for the Windows drive C: on Linux under Mono with MONO_IOMAP=all. Drive C: is the folder
' "C:" of the working directory. File opens there turn "\" into "/", but Directory.Exists and
' File.Exists take a name literally, and only a file's own name matches in any case. So this makes
' the folders and links, named with backslashes, that Form5's checks need. It is not a part of
' MelriZa.
Imports System.IO
Imports System.Runtime.InteropServices

Public Module WindowsDrive

    <DllImport("libc")>
    Private Function symlink(ByVal target As String, ByVal linkPath As String) As Integer
    End Function

    ''' <summary>
    ''' Makes in the working directory the folders C:/milatro (the settings folders, spelt as the
    ''' code spells them) and C:/MilaTro/Pro_Eng, the links "C:\milatro" and "C:\MilaTro\Pro_Eng"
    ''' to them, and LST beside Lst. A link that is already there stays.
    ''' </summary>
    Public Sub MakeLinks(ByVal productName As String)
        Dim engFolder As String = productName.Substring(0, Math.Min(3, productName.Length)) & "_Eng"
        Directory.CreateDirectory(Path.Combine("C:", "milatro"))
        Directory.CreateDirectory(Path.Combine("C:", "MilaTro", engFolder))
        symlink("C:/milatro", "C:\milatro")
        symlink("C:/MilaTro/" & engFolder, "C:\MilaTro\" & engFolder)
        symlink("Lst", "C:/MilaTro/" & engFolder & "/LST")
    End Sub
End Module
