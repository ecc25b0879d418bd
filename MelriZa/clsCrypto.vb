''' <summary>
''' XOR protection of the law texts.
''' </summary>
Public Class clsCrypto

    ''' <summary>
    ''' XORs each character's code with the code of the key's character at the same position
    ''' (modulo the key's length). The same call on the result gives the text back.
    ''' </summary>
    Public Shared Function XOREncryption(ByVal key As String, ByVal text As String) As String
        Dim sb As New System.Text.StringBuilder(text.Length)
        For i As Integer = 0 To text.Length - 1
            sb.Append(ChrW(AscW(text.Chars(i)) Xor AscW(key.Chars(i Mod key.Length))))
        Next
        Return sb.ToString
    End Function
End Class
