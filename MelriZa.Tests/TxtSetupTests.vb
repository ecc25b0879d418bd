Imports MelriZa

Public Class TxtSetupTests

    Private Function NewFilePath() As String
        ' The folder does not exist yet. The store tests create it, while the grid tests leave
        ' that to Save.
        Return Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString(), "setup", "txtSetup.txt")
    End Function

    <Fact>
    Public Sub StoreLoadPutsCellsInTheColumnsOfTheirPipes()
        Dim filePath As String = NewFilePath()
        Directory.CreateDirectory(Path.GetDirectoryName(filePath))
        ' A cell's column is the number of pipes before it, so the leading pipe puts A in column 1
        ' and the double pipe leaves column 3 empty.
        File.WriteAllLines(filePath, {"Z", "|A|B||C"})
        Dim store As New TxtSetupStore()
        ' This is set before Load to show that Load clears cells the file does not fill.
        store(3, 3) = "old"

        store.Load(filePath)

        Assert.Equal("Z", store(0, 0))
        Assert.Equal({"A", "B", "", "C"}, {store(1, 1), store(1, 2), store(1, 3), store(1, 4)})
        Assert.Equal("", store(3, 3))
    End Sub

    <Fact>
    Public Sub StoreSaveWritesFilledCellsThatLoadReadsBack()
        Dim filePath As String = NewFilePath()
        Directory.CreateDirectory(Path.GetDirectoryName(filePath))
        Dim store As New TxtSetupStore()
        store(2, 4) = "C"
        store(2, 1) = "A"
        store(2, 2) = "B"
        ' Row 64 makes the saved file 65 lines long.
        store(64, 0) = "last"
        store(5, 7) = "gone"
        ' Emptying a cell leaves its row as an empty line, with no pipes.
        store(5, 7) = ""
        ' A pipe inside a value would split it into two cells when read back, so it is rejected.
        Assert.Throws(Of ArgumentException)(Sub() store(2, 3) = "x|y")

        store.Save(filePath)

        Dim lines As String() = File.ReadAllLines(filePath)
        Assert.Equal(65, lines.Length)
        Assert.Equal("|A|B||C", lines(2))
        Assert.Equal("", lines(5))
        Dim loaded As New TxtSetupStore()
        loaded.Load(filePath)
        Assert.Equal({"A", "B", "C", "last"}, {loaded(2, 1), loaded(2, 2), loaded(2, 4), loaded(64, 0)})
    End Sub

    <Fact>
    Public Sub GridSavesAndLoadsItsPipeSeparatedLines()
        Dim filePath As String = NewFilePath()
        Dim grid As New TxtSetupGrid()
        grid(1, 1) = "A"
        grid(5, 12) = "L"
        Assert.Throws(Of ArgumentException)(Sub() grid(1, 2) = "x|y")

        grid.Save(filePath)

        Dim lines As String() = File.ReadAllLines(filePath)
        ' Every row is written as 12 cells joined by 11 pipes, even when the row is empty.
        Assert.Equal({"A" & New String("|"c, 11), New String("|"c, 11), New String("|"c, 11), New String("|"c, 11), New String("|"c, 11) & "L"}, lines)
        File.WriteAllLines(filePath, {"x|y", "", "", "", "|||||||||||12|13"})
        Dim loaded As New TxtSetupGrid()
        ' Unlike the store, the grid's Load keeps cells the file does not reach, and a missing
        ' file changes nothing.
        loaded(1, 3) = "kept"
        loaded.Load(filePath & ".missing")
        loaded.Load(filePath)
        ' The fifth line's 13th field is beyond column 12, so it is dropped.
        Assert.Equal({"x", "y", "kept", "12"}, {loaded(1, 1), loaded(1, 2), loaded(1, 3), loaded(5, 12)})
    End Sub

    <Fact>
    Public Sub GridCellsOutOfRangeReadEmptyAndIgnoreWrites()
        Dim grid As New TxtSetupGrid()
        ' Rows run from 1 to 5 and columns from 1 to 12, so each of these four cells is outside
        ' the grid.
        grid(0, 1) = "x"
        grid(6, 1) = "x"
        grid(1, 13) = "x"
        grid(1, 0) = "x"

        Assert.Equal({"", "", "", ""}, {grid(0, 1), grid(6, 1), grid(1, 13), grid(1, 0)})
    End Sub
End Class
