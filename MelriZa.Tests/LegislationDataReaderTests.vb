Imports MelriZa

Public Class LegislationDataReaderTests

    ''' <summary>A new folder with an empty 1279 folder in it, made the working directory.</summary>
    Private Function NewDataFolder() As String
        ' Each test gets its own folder, which is both made current and passed to the reader.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(Path.Combine(folder, "1279"))
        Directory.SetCurrentDirectory(folder)
        Return folder
    End Function

    <Fact>
    Public Sub ReadIndexRecordReversesAndTrimsTheRecordAtAPosition()
        Dim folder As String = NewDataFolder()
        ' Reversed and padded, the text ends up in the last 16 of 700 characters. The x and y
        ' padding make the assertion fail unless exactly the 700 characters at the position are
        ' read, reversed and trimmed.
        Dim record As String = StrReverse("  Law 12 of 1996".PadRight(700))
        File.WriteAllText(Path.Combine(folder, "1279", "1371"), New String("x"c, 700) & record & New String("y"c, 700))

        Assert.Equal("Law 12 of 1996", New LegislationDataReader(folder).ReadIndexRecord(700))
    End Sub

    <Fact>
    Public Sub ReadTextBlockGivesTheLinesOfTheBlockOfAnIndexValue()
        Dim folder As String = NewDataFolder()
        ' The two lines take 25 characters, leaving 1375 dashes that come back as a last line
        ' without a line break.
        Dim block2 As String = ("first line" & vbCrLf & "second line" & vbCrLf).PadRight(1400, "-"c)
        File.WriteAllText(Path.Combine(folder, "1279", "1370"), New String("a"c, 1400) & New String("b"c, 1400) & block2)

        Dim position As Long = LegislationDataReader.SeekPositionFromIndex(2)
        ' Index 2 is the third 1400-character block, after the a and b blocks.
        Assert.Equal(2800, position)
        Dim lines As List(Of String) = New LegislationDataReader(folder).ReadTextBlock(position)
        Assert.Equal({"first line", "second line", New String("-"c, 1400 - 25)}, lines)
    End Sub

    <Fact>
    Public Sub ReadFixedByteRangeGivesItsRangeAndUnprotectGivesTheTextBack()
        Dim folder As String = NewDataFolder()
        Gl_ProductNameIs = "Tst"
        Directory.CreateDirectory(Path.Combine(folder, "C:", "milatro", "Tst"))
        File.WriteAllText(LegislationDataReader.KeyFilePath, "serial" & ChrW(30) & "user" & ChrW(30) & "SecretKey" & ChrW(30))
        Dim protectedText As String = clsCrypto.XOREncryption("SecretKey" & "5", "##mArticle 1##tThe text.")
        ' The key repeats: a with A and b with B give spaces, and c with A gives a double quote.
        Assert.Equal("  """, clsCrypto.XOREncryption("AB", "abc"))
        File.WriteAllText(Path.Combine(folder, "1279", "1370"), "0123456789" & protectedText & "tail")

        ' For a text of that length, the end argument is start + length - 3. The digits before and
        ' the tail after show that nothing more is read.
        Dim range As String = New LegislationDataReader(folder).ReadFixedByteRange(10, 10 + protectedText.Length - 3)
        Assert.Equal(protectedText, range)
        ' The text was protected with the key file's key plus 5, and Unprotect is given the same
        ' 5.
        Assert.Equal("##mArticle 1##tThe text.", LegislationDataReader.Unprotect(range, "5"))
    End Sub
End Class
