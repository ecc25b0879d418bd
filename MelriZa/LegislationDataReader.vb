Imports System.IO
Imports System.Text

''' <summary>
''' Reads raw data from the INDEX file and the BASETEXT file.
''' No parsing or interpretation is done here – that belongs elsewhere.
''' </summary>
Public Class LegislationDataReader   ' قارئ ملفات البيانات

    ''' <summary>
    ''' Each index record is stored as a fixed 700-character block.
    ''' </summary>
    Private Const RecordWidth As Integer = 700

    ''' <summary>
    ''' Windows code page for Arabic text (Windows-1256).
    ''' Change this single value if the data uses a different encoding.
    ''' </summary>
    Public Const EncodingCodePage As Integer = 1256

    ''' <summary>
    ''' Each text block of the BASETEXT file is 1400 bytes.
    ''' </summary>
    Private Const TextBlockSize As Integer = 1400

    ''' <summary>
    ''' The BASETEXT file (folder\1279\1370) and the INDEX file beside it (folder\1279\1371).
    ''' </summary>
    Public ReadOnly TextFilePath, LawFilePath As String

    ''' <summary>
    ''' The licence key file, in the product's settings folder (C:\milatro\product\Key.txt).
    ''' </summary>
    Public Shared ReadOnly Property KeyFilePath As String
        Get
            Return Path.Combine("C:\milatro", Gl_ProductNameIs, "Key.txt")
        End Get
    End Property

    Public Sub New(ByVal folder As String)
        TextFilePath = Path.Combine(folder, "1279", "1370")
        LawFilePath = Path.Combine(folder, "1279", "1371")
    End Sub

    ' ================================================================
    '  INDEX FILE — read one record (بحث بالرقم، تاريخ)
    ' ================================================================

    ''' <summary>
    ''' Reads a single record from the ASCII index file at the given byte position.
    ''' The record is unscrambled: the data is stored in reverse character order.
    ''' </summary>
    Public Function ReadIndexRecord(ByVal recordPosition As Long) As String
        Dim raw As String
        ' A fresh reader has buffered nothing yet, so seeking its BaseStream before the first Read
        ' lands at the right position.
        Using sr As New StreamReader(LawFilePath, Encoding.ASCII)
            sr.BaseStream.Seek(recordPosition, SeekOrigin.Begin)
            Dim buffer(RecordWidth - 1) As Char
            ' Near the end of the file, Read can return fewer than 700 characters. The unread
            ' slots stay Chr(0).
            sr.Read(buffer, 0, RecordWidth)
            raw = New String(buffer)
        End Using
        Return UnscrambleIndexRecord(raw)
    End Function

    ''' <summary>
    ''' Reverses the 700-character index record character by character
    ''' to restore the original order, then trims spaces from both ends.
    ''' </summary>
    Public Shared Function UnscrambleIndexRecord(ByVal raw As String) As String
        ' Example: "  cba" reverses to "abc  ", which then trims to "abc".
        Dim sb As New StringBuilder(raw.Length)
        For p As Integer = raw.Length - 1 To 0 Step -1
            sb.Append(raw.Chars(p))
        Next
        Return sb.ToString.Trim
    End Function

    ''' <summary>
    ''' Computes the byte seek position of a text block from its index value.
    ''' Each index value maps to two blocks, each of 1400 bytes, hence:
    '''   byte position = (index value – 1) × 1400 × 2
    ''' </summary>
    Public Shared Function SeekPositionFromIndex(ByVal indexValue As Long) As Long
        'Each block is 1400 bytes which is equivalent to 700 characters
        'For each index value there are two blocks
        'Thus byte position is (number of record -1) *1400*2
        Return ((indexValue - 1) * TextBlockSize * 2)
    End Function


    ' ================================================================
    '  BASETEXT FILE — read one text block
    ' ================================================================

    ''' <summary>
    ''' Reads the raw lines of a 1400-byte text block at the given byte position
    ''' in the BASETEXT file and returns them as a List(Of String).
    ''' Returns Nothing on error.
    ''' </summary>
    Public Function ReadTextBlock(ByVal seekPosition As Long) As List(Of String)
        Try
            ' On .NET 8, GetEncoding(1256) needs CodePagesEncodingProvider registered first.
            ' Otherwise the error lands in the Catch below.
            Using sr As New StreamReader(TextFilePath, Encoding.GetEncoding(EncodingCodePage))
                sr.BaseStream.Seek(seekPosition, SeekOrigin.Begin)
                Dim buffer(TextBlockSize - 1) As Char
                sr.Read(buffer, 0, TextBlockSize)
                Dim block As New String(buffer)
                ' With StringSplitOptions.None empty entries are kept, so a trailing CRLF yields a
                ' final empty string.
                Return New List(Of String)(block.Split(New String() {vbCrLf}, StringSplitOptions.None))
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Read Error",
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Callers must check for Nothing before using the result.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads a byte range from the BASETEXT file as a raw string.
    ''' The range may span two consecutive 1400-byte blocks.
    ''' </summary>
    Public Function ReadFixedByteRange(ByVal startByte As Long, ByVal endByte As Long) As String
        ' Windows-1256 is single-byte, so one character is one byte. Example: bytes 100 to 199
        ' read 102 characters.
        Dim byteCount As Integer = CInt(endByte - startByte + 3)
        Using sr As New StreamReader(TextFilePath, Encoding.GetEncoding(EncodingCodePage))
            sr.BaseStream.Seek(startByte, SeekOrigin.Begin)
            Dim buffer(byteCount - 1) As Char
            sr.Read(buffer, 0, byteCount)
            Return New String(buffer)
        End Using
    End Function


    ' ================================================================
    '  UNPROTECTION
    ' ================================================================

    ''' <summary>
    ''' Reverses protection states of text rtb  </summary>
    Public Shared Function Unprotect(ByVal text As String, ByVal fileNameForKey As String) As String
        ' Open the licence key file to retrieve the key for decryption-encryption
        Dim KeyList As List(Of String)
        Using sr As New StreamReader(KeyFilePath, Encoding.GetEncoding(1256))
            Dim dataString As String = sr.ReadToEnd
            ' The key file must hold at least three fields separated by ChrW(30). Otherwise
            ' KeyList(2) throws.
            KeyList = dataString.Split(ChrW(30)).ToList
        End Using

        Dim AdditionToPwd As String = fileNameForKey
        ' Because the file name is part of the key, the same text stored under another file name
        ' gives different output.
        Dim Key As String = KeyList(2) & AdditionToPwd  'Key variable is composed of two part .....
        ' Use the key to reverse protection (unprotect) state of selected text by xor again.........
        Return clsCrypto.XOREncryption(Key, text)
    End Function
End Class
