Imports System.Windows.Forms
Imports MelriZa

Public Class Form2Tests

    ''' <summary>
    ''' The folder that stands for drive C:, used both to lay out the data and to read back what
    ''' Form5 saves.
    ''' </summary>
    Private ReadOnly driveC As String

    ''' <summary>
    ''' A new working directory whose drive C: holds the settings folder of product "Com" with its
    ''' key file, and the article that Form2's caller sets: law 12, article 2.
    ''' </summary>
    Public Sub New()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        driveC = Path.Combine(folder, "C:")
        Directory.CreateDirectory(Path.Combine(driveC, "milatro", "Com"))
        Directory.SetCurrentDirectory(folder)
        WindowsDrive.MakeLinks("Com")
        ' Fields are separated by ChrW(30), and the third field is the key that, with the file
        ' name appended, protects the English text in LayOutEnglishLaw.
        File.WriteAllText(Path.Combine(driveC, "milatro", "Com", "Key.txt"), "serial" & ChrW(30) & "user" & ChrW(30) & "TestKey", Arabic1256.Encoding)
        Gl_ProductNameIs = "Com"
        ' Its last eight characters give the Arabic date label, 04-03-1996.
        Gl_WantedVersionIs = "C:\MilaTro\Com_Arb-19960304"
        FILE_NAME = "12"
        ARTICLE = 2
        ' Once the markers and the @ are removed, this leaves four space-separated words, because
        ' 2 joins the next word. The @ also makes the amended flag visible.
        Gl_ArticleTextForCopyIs = "##ك#المادة 2##@يدفع المشتري الثمن"
    End Sub

    ''' <summary>
    ''' Lays out the English side of law 12 (English file 7): an older and a later version folder, the
    ''' later one holding article 2's text, protected under the key and the file name.
    ''' </summary>
    Private Sub LayOutEnglishLaw(ByVal lstLine As String, ByVal englishText As String)
        Dim engFolder As String = Path.Combine(driveC, "MilaTro", "Com_Eng")
        Directory.CreateDirectory(Path.Combine(engFolder, "Lst"))
        ' The first line, 3 with 1, does not match file 12, so the lookup moves on to lstLine.
        File.WriteAllText(Path.Combine(engFolder, "Lst", "ComAraEng.Txt"), "3" & vbTab & "1" & vbCrLf & lstLine & vbCrLf, Arabic1256.Encoding)
        ' Both folders match the Com_Eng-2 prefix, and the later suffix, 20250602, is the one
        ' Form5 reads from.
        Directory.CreateDirectory(Path.Combine(driveC, "MilaTro", "Com_Eng-20240101"))
        Dim version As String = Path.Combine(driveC, "MilaTro", "Com_Eng-20250602")
        Directory.CreateDirectory(Path.Combine(version, "1279"))
        Directory.CreateDirectory(Path.Combine(version, "PTR"))

        ' The index value 213192493 makes the PTR positions the 1370 file's positions plus one.
        File.WriteAllText(Path.Combine(version, "1279", "1371"), New String("0"c, (7 + 999) * 9) & StrReverse("213192493") & "000000000", Arabic1256.Encoding)
        Dim protectedText As String = clsCrypto.XOREncryption("TestKey" & "7", englishText)
        ' The padding on both sides makes the test fail unless exactly the protected text's bytes
        ' are read.
        File.WriteAllText(Path.Combine(version, "1279", "1370"), New String("x"c, 100) & protectedText & "yyy", Arabic1256.Encoding)
        ' With the index offset cancelling, PTR value 101 becomes byte 100, where the text starts.
        ' The end value follows the start-plus-length-minus-3 rule shown in
        ' LegislationDataReaderTests.
        Dim article2 As String = (101).ToString("D8") & (100 + protectedText.Length - 2).ToString("D8")
        ' Thirty-two filler bytes cover articles 0 and 1, so article 2's record sits at byte 32.
        ' The trailing 16 make the file 64 bytes long.
        File.WriteAllText(Path.Combine(version, "PTR", "7.PTR"), New String("9"c, 32) & article2 & New String("9"c, 16), Arabic1256.Encoding)
    End Sub

    ''' <summary>Shows Form2 and clicks Translate; gives the Form5 that opens.</summary>
    Private Function Translate() As Form5
        Dim articleForm As Form2 = Global.MelriZa.My.MyProject.Forms.Form2
        articleForm.Show()
        CType(articleForm.Controls("btnTranslate"), Button).PerformClick()
        articleForm.Close()
        Return Global.MelriZa.My.MyProject.Forms.Form5
    End Function

    Private Function Shown(ByVal englishForm As Form5, ByVal controlName As String) As String
        Return englishForm.Controls(controlName).Text
    End Function

    <Fact>
    Public Sub TranslateOpensForm5WithTheEnglishArticle()
        LayOutEnglishLaw("012" & vbTab & "7", "##mArticle 2##tThe buyer pays the price.")

        Dim englishForm As Form5 = Translate()

        ' Each section ends with a newline, and carriage returns are dropped so the comparison
        ' does not depend on how the box stores line breaks.
        Assert.Equal("Article 2" & vbLf & "The buyer pays the price." & vbLf, Shown(englishForm, "rtbEnglish").Replace(vbCr, ""))
        Assert.Equal("02-06-2025", Shown(englishForm, "lblEnglishDate"))
        Assert.Equal("04-03-1996", Shown(englishForm, "lblArabicDate"))
        ' With markers removed, the English has six space-separated words (2The counts as one) and
        ' 29 non-space characters.
        Assert.Equal("6", Shown(englishForm, "lblWordCount"))
        Assert.Equal("29", Shown(englishForm, "lblCharCount"))
        ' Four Arabic words over six English words gives 66.7, which rounds to 67.
        Assert.Equal("67%", Shown(englishForm, "lblTranslationPercent"))
        Assert.True(englishForm.Controls("lblAmendedFlag").Visible)
        englishForm.Close()
        ' Closing saved the default letter C, because no drive letter file existed before.
        Assert.Equal("C", File.ReadAllText(Path.Combine(driveC, "milatro", "Com", "Drives_E.txt")))
    End Sub

    <Fact>
    Public Sub Form5ShowsWhyATranslationIsMissing()
        ' xUnit builds a new instance per test, so no English folder exists yet and Form5 stops at
        ' its first check.
        Dim englishForm As Form5 = Translate()
        Assert.Equal("Folder Path Must Be Selected ...", Shown(englishForm, "rtbEnglish"))
        englishForm.Close()

        ' 13 is not 12, so no Lst line matches.
        LayOutEnglishLaw("13" & vbTab & "7", "##tText.")
        englishForm = Translate()
        Assert.Equal("The Translation Is Not Available ...", Shown(englishForm, "rtbEnglish"))
        englishForm.Close()

        LayOutEnglishLaw("12" & vbTab & "7", "##tText.")
        ' Article 4's record would start at byte 64, the PTR file's length, so it counts as
        ' untranslated.
        ARTICLE = 4
        englishForm = Translate()
        Assert.Equal("Article not available in translation ...", Shown(englishForm, "rtbEnglish"))
        englishForm.Close()
    End Sub
End Class
