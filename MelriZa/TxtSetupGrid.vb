Public Class TxtSetupGrid

    ' Holds all grid data: [row, column] where rows 1..5, columns 1..12
    Private data(5, 12) As String

    Public Sub New()
        For r As Integer = 1 To 5
            For c As Integer = 1 To 12
                ' Start every cell as an empty string so Get and Save never see Nothing.
                data(r, c) = ""
            Next
        Next
    End Sub

    ' Simple indexer for the whole grid
    Default Public Property Grid(row As Integer, column As Integer) As String
        Get
            ' Out-of-range reads return an empty string instead of throwing, and writes there are
            ' ignored.
            If row < 1 OrElse row > 5 Then Return ""
            If column < 1 OrElse column > 12 Then Return ""
            Return data(row, column)
        End Get
        Set(value As String)
            If row < 1 OrElse row > 5 Then Return
            If column < 1 OrElse column > 12 Then Return
            ' Save joins the cells with "|" and Load splits on it, so a "|" in a value is refused.
            If value IsNot Nothing AndAlso value.Contains("|") Then Throw New ArgumentException("A cell cannot hold the cell separator ""|"".", NameOf(value))
            data(row, column) = value
        End Set
    End Property

    ' Load single .txt setup file (pipe-delimited, line per row)
    Public Sub Load(filePath As String)
        If Not IO.File.Exists(filePath) Then Return

        Dim lines = IO.File.ReadAllLines(filePath)
        For r As Integer = 1 To 5
            ' A short file leaves the remaining rows with their current values, and lines past
            ' five are ignored.
            If r - 1 >= lines.Length Then Exit For
            Dim parts = lines(r - 1).Split("|"c)
            For c As Integer = 1 To 12
                ' Missing columns keep their current values, and parts past twelve are dropped.
                If c - 1 < parts.Length Then
                    data(r, c) = parts(c - 1)
                End If
            Next
        Next
    End Sub

    ' Save whole grid to a .txt file, one line per row
    Public Sub Save(filePath As String)
        Dim dir = IO.Path.GetDirectoryName(filePath)
        ' A bare file name has no directory part, so it is written to the current directory.
        If Not String.IsNullOrEmpty(dir) Then
            If Not IO.Directory.Exists(dir) Then
                IO.Directory.CreateDirectory(dir)
            End If
        End If

        Dim lines As New List(Of String)
        For r As Integer = 1 To 5
            Dim cols As New List(Of String)
            For c As Integer = 1 To 12
                cols.Add(data(r, c))
            Next
            lines.Add(String.Join("|", cols))
        Next

        IO.File.WriteAllLines(filePath, lines)
    End Sub

End Class
