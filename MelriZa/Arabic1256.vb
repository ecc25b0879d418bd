''' <summary>
''' The Windows-1256 (Arabic) encoding of the data files.
''' </summary>
Public Class Arabic1256
    Public Shared ReadOnly Encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(LegislationDataReader.EncodingCodePage)
End Class
