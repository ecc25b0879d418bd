''' <summary>
''' Reads and writes the txtSetup.txt index file, a sparse grid of
''' up to 65 rows × 76,800 columns. All values are plain text.
'''
''' Reading: works from a StreamReader line-by-line so that empty
''' (never-filled) slots require no memory allocation.
'''
''' Each row is one line; the cells of a row are separated by "|",
''' so a cell's column is the number of "|" before it.
''' Blank cells are not stored.
''' </summary>
Public Class TxtSetupStore

    ''' <summary>
    ''' Rows 0 to 64. Load ignores lines beyond these, and Save always writes all 65 lines.
    ''' </summary>
    Private Const MaxRows As Integer = 65
    ''' <summary>
    ''' Only Load enforces this column limit.
    ''' </summary>
    Private Const MaxCols As Integer = 76800

    ' ── Sparse storage ──────────────────────────────────────────────
    ' Key format: "00:00005" meaning row 0, column 5
    Private m_Data As New Dictionary(Of String, String)

    ' ================================================================
    '  Indexer — Grid(row, column) → cell value (empty string if blank)
    ' ================================================================
    Default Public Property Grid(row As Integer, column As Integer) As String
        Get
            Dim cell As String = Nothing
            ' A missing key and a blank cell both read as an empty string.
            If m_Data.TryGetValue(row.ToString("D2") & ":" & column.ToString("D5"), cell) Then Return cell
            Return String.Empty
        End Get
        Set(value As String)
            Dim k = row.ToString("D2") & ":" & column.ToString("D5")
            ' Assigning an empty string or Nothing removes the key, so the cell is not written by
            ' Save. A "|" would be read back as a cell separator, so such a value is refused.
            If String.IsNullOrEmpty(value) Then
                m_Data.Remove(k)
            ElseIf value.Contains("|") Then
                Throw New ArgumentException("A cell cannot hold the cell separator ""|"".", NameOf(value))
            Else
                m_Data(k) = value
            End If
        End Set
    End Property

    ' ================================================================
    '  Load — reads the file row by row
    '         Row format:  |A|B||C  (scan character by character)
    ' ================================================================
    Public Sub Load(filePath As String)
        ' Cleared first so that cells from a previous load do not survive.
        m_Data.Clear()

        Using sr As New IO.StreamReader(filePath)
            Dim row As Integer = 0

            Do
                Dim line As String = sr.ReadLine()
                If line Is Nothing Then Exit Do
                If row >= MaxRows Then Exit Do

                Dim col As Integer = 0

                ' Scan the line left to right.
                ' "|"  starts the next (possibly empty) cell; just increment col.
                ' Any other char starts a value; read until the next "|".
                Dim i As Integer = 0
                While i < line.Length
                    If line.Chars(i) = "|"c Then
                        ' Example: "|A|B||C" puts A in column 1, B in column 2 and C in column 4.
                        ' A line that starts with a value puts it in column 0.
                        col += 1
                        i += 1
                    Else
                        Dim s As Integer = i
                        While i < line.Length AndAlso line.Chars(i) <> "|"c
                            i += 1
                        End While
                        ' A value past the limit is still skipped over, but it is not stored.
                        If col < MaxCols Then
                            Dim k = row.ToString("D2") & ":" & col.ToString("D5")
                            m_Data(k) = line.Substring(s, i - s)
                        End If
                    End If
                End While

                row += 1
            Loop
        End Using
    End Sub

    ' ================================================================
    '  Save — writes one line per row: each filled cell is preceded
    '         by as many "|" as are needed to reach its column
    ' ================================================================
    Public Sub Save(filePath As String)
        Using sw As New IO.StreamWriter(filePath)
            For row As Integer = 0 To MaxRows - 1
                Dim arrCols As New List(Of Integer)
                Dim prefix = row.ToString("D2") & ":"

                ' Collect column positions for this row
                For Each k In m_Data.Keys
                    ' The column is parsed from position 3, so the row part of every key must be
                    ' exactly two digits.
                    If k.StartsWith(prefix) Then arrCols.Add(CInt(k.Substring(3)))
                Next
                ' Sorting is needed because dictionary order is not guaranteed. The pipe count
                ' below assumes ascending columns, and a negative count would throw.
                arrCols.Sort()

                Dim rowLine As String = ""
                Dim pos As Integer = 0
                Dim j As Integer = 0

                While j < arrCols.Count
                    Dim col2 = arrCols(j)
                    Dim k2 = row.ToString("D2") & ":" & col2.ToString("D5")
                    ' Example: columns 1, 2 and 4 give "|A|B||C", which Load reads back to the
                    ' same cells.
                    rowLine &= New String("|"c, col2 - pos) & m_Data(k2)
                    pos = col2
                    j += 1
                End While

                ' Empty rows still write a line, so each line number stays equal to its row
                ' number.
                sw.WriteLine(rowLine)
            Next
        End Using
    End Sub

End Class
