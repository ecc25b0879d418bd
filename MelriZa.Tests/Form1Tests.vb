Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports MelriZa

Public Class Form1Tests

    ''' <summary>
    ''' Saves the images in images\ of a new working directory, clicks Form1's classification button
    ''' and gives each picture tile of the open Form7 as "left,top tooltip".
    ''' </summary>
    Private Function TilesShownFor(ParamArray imageNames As String()) As String()
        ' Each call gets its own folder, so images saved by an earlier call are not seen by the
        ' next one.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(Path.Combine(folder, "images"))
        ' Form7 looks for its images in the images folder of the current directory, so the working
        ' directory must change before the form opens.
        Directory.SetCurrentDirectory(folder)
        For Each imageName As String In imageNames
            Using bmp As New Bitmap(4, 3)
                bmp.Save(Path.Combine(folder, "images", imageName), Imaging.ImageFormat.Png)
            End Using
        Next

        Dim mainForm As Form1 = Global.MelriZa.My.MyProject.Forms.Form1
        mainForm.Show()
        CType(mainForm.Controls("btnShowClassificationView"), Button).PerformClick()
        Dim view As Form7 = Global.MelriZa.My.MyProject.Forms.Form7
        Try
            ' The tooltip field is private, so it is read by reflection to get the file name shown
            ' for each tile.
            Dim tips As ToolTip = CType(GetType(Form7).GetField("tooltip1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(view), ToolTip)
            Return view.Controls("pnlImageGrid").Controls.Cast(Of Control)() _
                .Select(Function(tile) $"{tile.Left},{tile.Top} {tips.GetToolTip(tile)}").ToArray()
        Finally
            ' Closing disposes the tiles, and with them their images, which releases the saved
            ' image files.
            view.Close()
            mainForm.Close()
        End Try
    End Function

    <Fact>
    Public Sub ClassificationButtonOpensForm7WithTheImagesInTwoColumns()
        ' Notes_04 fails the Class_* pattern, and the highest number is 3, so there are two rows.
        ' Odd numbers go in the left column and even numbers in the right column, with 279 pixels
        ' per row.
        Assert.Equal({"0,0 Class_01_Laws.png", "456,0 Class_02_Courts.png", "0,279 Class_03_Rules.png"},
                     TilesShownFor("Class_03_Rules.png", "Class_01_Laws.png", "Notes_04.png", "Class_02_Courts.png"))

        ' With Class_02 missing, the highest number is still 3, so Class_03 keeps its second-row
        ' place and the right cell of row one stays empty.
        Assert.Equal({"0,0 Class_01_Laws.png", "0,279 Class_03_Rules.png"},
                     TilesShownFor("Class_01_Laws.png", "Class_03_Rules.png"))
    End Sub
End Class
