Imports System.IO
Imports System.Linq
Imports System.Text

''' <summary>
''' Partial with Form5.Designer.vb, which declares its controls and Dispose.
''' </summary>
Public Class Form5

    ' Form-level variables to support multiple subroutines
    Private engMainFolderIs As String = ""
    Private engFileName As String = ""
    Private biggestDateIs As String = ""
    Private engNumberOfWords As Integer
    Private engNumberOfChars As Integer

    ''' <summary>
    ''' Each check below stops at the first failure and leaves a message in the text box; the labels
    ''' then keep their designer text.
    ''' </summary>
    Private Sub Form5_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Code from Form_Load() in WordProcessor.cls

        ' Position form
        If Gl_Form5HeightIs > 0 Then
            ' A stored height means the form was opened before. Only top, left and height are
            ' restored; the width stays as designed.
            Me.Top    = Gl_Form5TopIs
            Me.Left   = Gl_Form5LeftIs
            Me.Height = Gl_Form5HeightIs
        Else
            ' First opening – centre the form
            Me.Left = (Screen.PrimaryScreen.Bounds.Width    - Me.Width)  \ 2
            ' Math.Max keeps the title bar on screen when the form is taller than the screen.
            Me.Top  = Math.Max(0, (Screen.PrimaryScreen.Bounds.Height - Me.Height) \ 2)
        End If

        ' Load the drive letter
        Dim savedLetter As String = ReadSavedDriveLetter()
        ' An empty or unreadable saved letter falls back to C.
        txtDriveLetter.Text = If(savedLetter = "", "C", savedLetter)

        ' Set form-level fixed folder for all future calls
        engMainFolderIs = $"{txtDriveLetter.Text}:\MilaTro\{Gl_ProductNameIs.Substring(0, Math.Min(3, Gl_ProductNameIs.Length))}_Eng"

        ' Check if folder engMainFolderIs\LST exists
        If Not Directory.Exists(Path.Combine(engMainFolderIs, "Lst")) Then
            rtbEnglish.Text = "Folder Path Must Be Selected ..."
            Exit Sub
        End If

        ' Check if file engMainFolderIs\LST\XXXAraEng.Txt exists
        Dim textFile As String = Path.Combine(engMainFolderIs, "LST", Gl_ProductNameIs.Substring(0, Math.Min(3, Gl_ProductNameIs.Length)) & "AraEng.Txt")
        If Not File.Exists(textFile) Then
            rtbEnglish.Text = "File Is Missing ..."
            Exit Sub
        Else
            ' Set engFileName to the second value on the line whose first value is FILE_NAME

            ' File exists, so read it using Arabic1256.Encoding
            ' Exit sub if no line is found
            engFileName = ""
            Dim allLines As String() = File.ReadAllLines(textFile, Arabic1256.Encoding)
            For Each line As String In allLines
                ' Tab separator
                Dim lineArray As String() = line.Split(vbTab)
                ' Both fields are compared as numbers, so "007" matches 7, and a non-numeric first
                ' field counts as 0. The first matching line wins.
                If lineArray.Length >= 2 AndAlso CLng(Val(lineArray(0))) = CLng(Val(FILE_NAME)) Then
                    engFileName = lineArray(1)
                    Exit For		' stop searching once found
                End If
            Next
            If engFileName = "" Then
                rtbEnglish.Text = "The Translation Is Not Available ..."
                Exit Sub
            End If
        End If

        ' Find the folder with the biggest date appended to the initial folder name.
        ' Eg "C:\MilaTro\Com_Eng-20250602"
        FindLatestEnglishVersion()

        If biggestDateIs = "" Then
            rtbEnglish.Text = "No installed English version folder found ..."
            Exit Sub
        End If

        ' FindLatestEnglishVersion only keeps eight-digit values, so these substrings are always
        ' in range. "20250602" is shown as "02-06-2025".
        lblEnglishDate.Text = $"{ biggestDateIs.Substring(6, 2)}-{biggestDateIs.Substring(4, 2)}-{biggestDateIs.Substring(0, 4)}"

        ' Get the date of Gl_WantedVersionIs (the Arabic folder) from its last 8 characters
        ' Eg "C:\MilaTro\Com_Arb-19960304"
        Dim arabicDate As String = Gl_WantedVersionIs.TrimEnd().Substring(Math.Max(0, Gl_WantedVersionIs.TrimEnd().Length - 8))
        ' If the trimmed path is shorter than 8 characters, the Arabic date label keeps its
        ' previous text.
        If arabicDate.Length = 8 Then lblArabicDate.Text = $"{arabicDate.Substring(6, 2)}-{arabicDate.Substring(4, 2)}-{arabicDate.Substring(0, 4)}"

        ' Code from Sub OpenFileForEnglish(tmpFileNameIs As String, folderIs As Integer) in WordProcessor.cls
        LoadAndRenderEnglishArticle()
    End Sub

    Private Sub Form5_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' The position is kept in globals for the next opening, and the drive letter is written to
        ' a file.
        Gl_Form5TopIs = Me.Top
        Gl_Form5LeftIs = Me.Left
        Gl_Form5HeightIs = Me.Height
        
        SaveDriveLetter()
    End Sub

    Private Function ReadSavedDriveLetter() As String
        Try
            ' The settings file is always on drive C, whatever drive letter is chosen.
            Dim filePath As String = Path.Combine("C:\milatro", Gl_ProductNameIs, "Drives_E.txt")
            If Not File.Exists(filePath) Then Return ""
            ' Only the first line is used. An empty or unreadable file returns "".
            Return File.ReadAllLines(filePath, Arabic1256.Encoding)(0).Trim()
        Catch
            Return ""
        End Try
    End Function

    Private Sub SaveDriveLetter()
        Try
            Dim filePath As String = Path.Combine("C:\milatro", Gl_ProductNameIs, "Drives_E.txt")
            ' If the folder does not exist, the write fails and the error is ignored.
            File.WriteAllText(filePath, txtDriveLetter.Text, Arabic1256.Encoding)
        Catch
            ' Silent fail on save
        End Try
    End Sub

    Private Sub FindLatestEnglishVersion()
        
        ' Initialize form-scoped variable
        biggestDateIs = ""

        ' Validate base folder exists
        If Not Directory.Exists(engMainFolderIs) Then Return

        ' Define the prefix, eg "Com_Eng-2"
        Dim fixedPrefix As String = Path.GetFileName(engMainFolderIs) & "-2"

        ' Iterate through SIBLING directories (using GetDirectoryName for parent path)
        For Each dirPath As String In Directory.GetDirectories(Path.GetDirectoryName(engMainFolderIs))
            ' The prefix ends in "-2", so only folder suffixes starting with 2 are considered.
            Dim dirName As String = Path.GetFileName(dirPath)

            ' 1. Check for the fixed prefix 
            If dirName.Length >= 10 AndAlso dirName.StartsWith(fixedPrefix, StringComparison.OrdinalIgnoreCase) Then

                ' 2. Extract the last 8 characters as the Value
                Dim CurrDate As String = dirName.Substring(dirName.Length - 8)

                ' 3. Validate it's an 8-digit number
                If CurrDate.Length = 8 AndAlso CurrDate.All(AddressOf Char.IsDigit) Then

                    ' 4. Compare with currently found largest
                    If String.Compare(CurrDate, biggestDateIs) > 0 Then
                        ' Every candidate is exactly eight digits, so text order matches numeric
                        ' order. The empty starting value sorts below any candidate.
                        biggestDateIs = CurrDate
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub LoadAndRenderEnglishArticle()
        ' form-level variables to support multiple subroutines
        ' FindLatestEnglishVersion() sets biggestDateIs

        ' Eg "C:\MilaTro\Com_Eng-20250602"
        ' The latest English folder path, using the found value of biggestDateIs
        Dim engFolderIs As String = Path.Combine(Path.GetDirectoryName(engMainFolderIs),
            Path.GetFileName(engMainFolderIs) & "-" & biggestDateIs)

        ' All three files must exist under the latest English folder before any of them is opened.
        Dim biFilePath As String = Path.Combine(engFolderIs, "1279", "1370")
        Dim ptrFilePath As String = Path.Combine(engFolderIs, "PTR", engFileName & ".PTR")
        Dim dirFilePath As String = Path.Combine(engFolderIs, "1279", "1371")

        If Not File.Exists(biFilePath) Or Not File.Exists(ptrFilePath) Or Not File.Exists(dirFilePath) Then
            rtbEnglish.Text = "Translation data files not found ..."
            Exit Sub
        End If

        ' ============================================================
        ' BINARY READ: Look up article position in PTR via 1371 index
        ' ============================================================
        Dim ptrBegin, ptrEnd As Long

        Dim indexString As String
        Using indexStream As New FileStream(dirFilePath, FileMode.Open, FileAccess.Read)
            ' Index records are 9 bytes each, and the record number is the file number plus 999.
            ' For example, file "5" reads at (5 + 999) * 9 = 9036. Val turns a non-numeric name
            ' into 0, which gives record 999.
            Dim indexPos As Long = ((CLng(Val(engFileName)) + 1000 - 1) * 9)
            indexStream.Seek(indexPos, SeekOrigin.Begin)
            Dim buffer9(8) As Byte
            indexStream.Read(buffer9, 0, 9)
            indexString = LegislationDataReader.UnscrambleIndexRecord(Encoding.ASCII.GetString(buffer9))
        End Using

        Using ptrStream As New FileStream(ptrFilePath, FileMode.Open, FileAccess.Read)
            ' PTR records are 16 bytes per article, so article 3 starts at byte 48. An article
            ' whose record would start at or past the end of the file is reported as untranslated.
            If ARTICLE * 16 >= ptrStream.Length Then
                rtbEnglish.Text = "Article not available in translation ..."
                Exit Sub
            End If
            ptrStream.Seek(ARTICLE * 16, SeekOrigin.Begin)
            Dim ptrBuffer16(15) As Byte
            ptrStream.Read(ptrBuffer16, 0, 16)
            Dim ptrString As String = Encoding.ASCII.GetString(ptrBuffer16)

            ' Determine the positions in the BI file of the start and end of the English text
            ' These are the positions in the 1370 file
            ptrBegin = CLng(Val(ptrString.Substring(0, 8))) + 213192493 - CLng(Val(indexString)) - 1
            ptrEnd = CLng(Val(ptrString.Substring(8, 8))) + 213192493 - CLng(Val(indexString)) - 1
        End Using

        ' ============================================================
        ' FILE STREAM: Read English text from BI using byte positions
        ' ============================================================
        Dim engReader As New LegislationDataReader(engFolderIs)
        ' The byte range is read first and then passed to Unprotect with the file name, so both
        ' must come from the same article lookup.
        Dim rawEnglishText As String = LegislationDataReader.Unprotect(engReader.ReadFixedByteRange(ptrBegin, ptrEnd), engFileName)


        ' ============================================================
        ' RichTextBox Output
        ' ============================================================
        RenderEnglishText(rawEnglishText)

        ' ============================================================
        ' Update Word Counts (mirrors UpdateWordCounts in Module1.bas)
        ' ============================================================
        UpdateWordCountStats(rawEnglishText)


    End Sub

    Private Sub RenderEnglishText(rawText As String)
        rtbEnglish.Clear()

        ' English text reads left to right
        rtbEnglish.RightToLeft = RightToLeft.No

        ' Each "##" starts a section. The first character after it is the type code and the rest
        ' is the text. Empty sections, such as text before the first marker or two markers in a
        ' row, are skipped.
        Dim sections() As String = rawText.Split(New String() {"##"}, StringSplitOptions.None)

        For Each sec As String In sections
            If sec.Length = 0 Then Continue For

            ' Split into Type and Content
            Dim pType As String = sec.Substring(0, 1).ToLower() 
            Dim content As String = If(sec.Length > 1, sec.Substring(1), "")

            ' Type "m" is a bold 14-point centred title and "e" is centred regular text; every
            ' other type is left-aligned 11-point.
            Dim isTitle As Boolean = (pType = "m")
            Dim isCenter As Boolean = (pType = "m" Or pType = "e")

            ' ---------------------------------------------------------
            ' Apply formatting using the descriptive variables
            ' ---------------------------------------------------------

            ' 1. Move to the end and align (center or left)
            rtbEnglish.SelectionStart = rtbEnglish.TextLength
            rtbEnglish.SelectionLength = 0

            If isCenter Then
                rtbEnglish.SelectionAlignment = HorizontalAlignment.Center
            Else
                rtbEnglish.SelectionAlignment = HorizontalAlignment.Left
            End If

            ' 2. Apply font formatting
            rtbEnglish.SelectionFont = New Font("Times New Roman", If(isTitle, 14, 11), If(isTitle, FontStyle.Bold, FontStyle.Regular))

            ' 3. Add content + newline
            rtbEnglish.SelectedText = content.Trim() & Environment.NewLine
        Next

    End Sub

    ' Code from CalculateEnglishFleschScore(engNumberOfWords as integer ref, engNumberOfChars as integer ref) in Module1.bas
    Private Sub UpdateWordCountStats(rawText As String)
        ' Strip all ## markers from the text before counting
        Dim plainText As String = rawText
        ' Replace is case-sensitive, so only these exact lowercase markers are stripped before
        ' counting.
        Dim markerStrings() As String = {"##m", "##t", "##f", "##n", "##e", "##v", "##x"}
        Dim i As Integer = 0
        While i < markerStrings.Length
            plainText = plainText.Replace(markerStrings(i), "")
            i = i + 1
        End While

        ' Only spaces separate words, so newlines and tabs do not split words. The character count
        ' excludes spaces only.
        Dim words() As String = plainText.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        engNumberOfWords = words.Length
        engNumberOfChars = plainText.Replace(" ", "").Length ' Only non space chars

        ' Display the word count and character count
        lblWordCount.Text = engNumberOfWords.ToString()
        lblCharCount.Text = engNumberOfChars.ToString()

        ' Code from CalculateArabicCharacteristics(ByRef wordsPercent As Integer) in Module1.bas
        Dim textFromArb As String = Gl_ArticleTextForCopyIs

        ' The bare "##" comes last so that the longer markers ending in "#" are removed whole
        ' first.
        Dim markersArray() As String = {"##ك#", "##ر#", "##ف#", "##س#", "##ن#", "##و#", "##"}
        For Each marker In markersArray
            textFromArb = textFromArb.Replace(marker, "")
        Next

        ' "@" marks an amendment. It is removed before counting, while the amended flag reads the
        ' original text.
        textFromArb = textFromArb.Replace("@", "")

        Dim arabicWords() As String = textFromArb.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

        ' Display translation percent if there are English words
        If engNumberOfWords > 0 Then
            ' Arabic words divided by English words: 90 Arabic and 100 English gives 90%. The
            ' result can exceed 100. With no English words the label keeps its previous text.
            Dim wordsPercent As Integer = CInt((arabicWords.Length / engNumberOfWords) * 100)
            lblTranslationPercent.Text = wordsPercent & "%"
            ' The percentage is visible only above 85% and when the Arabic text has more than 200
            ' non-space characters.
            lblTranslationPercent.Visible = (wordsPercent > 85) AndAlso (textFromArb.Replace(" ", "").Length > 200)
        End If

        ' Display amend flag if arabic amend flag is set
        lblAmendedFlag.Visible = Gl_ArticleTextForCopyIs.Contains("@")
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


End Class
