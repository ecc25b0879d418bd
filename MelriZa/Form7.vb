Imports System.IO

''' <summary>
''' Partial with Form7.Designer.vb, which declares its controls and Dispose.
''' </summary>
Public Class Form7 

    Private ReadOnly tooltip1 As New ToolTip()

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = "Form7"
        Me.Width = 950
        Me.Height = 700
        pnlImageGrid.Dock = DockStyle.Fill
        pnlImageGrid.AutoScroll = True 
        Me.Controls.Add(pnlImageGrid)
    End Sub

    Private Sub Form7_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadClassificationImages()
    End Sub

    ' Lay out the classification images in two columns
    Private Sub LoadClassificationImages()
        ' Disposing each tile first releases its image (and the image's file) before the grid is cleared.
        For Each tile As Control In pnlImageGrid.Controls.Cast(Of Control)().ToArray() : tile.Dispose() : Next
        pnlImageGrid.Controls.Clear()

        Dim imageFolder As String = Path.Combine(Directory.GetCurrentDirectory(), "images")
        If Not Directory.Exists(imageFolder) Then Exit Sub

        Dim classImages() As String = Directory.GetFiles(imageFolder, "Class_*.*")
        Array.Sort(classImages)

        ' The highest image number NN of Class_NN_, so a missing number does not drop the last image.
        Dim totalImages As Integer = classImages.Select(Function(f) CInt(Val(Mid(Path.GetFileName(f), 7, 2)))).DefaultIfEmpty(0).Max()
        ' Rows are total / 2 rounded up, so images up to Class_05 need 3 rows.
        Dim rowCount As Integer = totalImages \ 2
        If totalImages Mod 2 <> 0 Then rowCount += 1 

        For i As Integer = 1 To rowCount
            Dim topFor As Integer = (i - 1) * 279
            ' Odd image numbers go in the left column and even numbers in the right column, 456
            ' pixels over.
            AddImageTile(classImages, (i * 2) - 1, 0, topFor, 456, 279)
            If (i * 2) <= totalImages Then AddImageTile(classImages, (i * 2), 456, topFor, 456, 279)
        Next
    End Sub

    Private Sub AddImageTile(files As String(), indexOneBased As Integer, left1 As Integer, top1 As Integer, w As Integer, h As Integer)
        ' The number is zero-padded to two digits. Files are found by this prefix, not by array
        ' position, so a missing number leaves an empty cell.
        Dim imagePrefix As String = $"Class_{indexOneBased:00}_"
        ' After sorting, the alphabetically first file wins when two files share a prefix.
        Dim fileName As String = Array.Find(files, Function(f) Path.GetFileName(f).StartsWith(imagePrefix))
        If fileName Is Nothing Then Exit Sub 

        Dim pic As New PictureBox() With {
            .Left = left1,
            .Top = top1,
            .Width = w,
            .Height = h,
            .SizeMode = PictureBoxSizeMode.Zoom,
            .BorderStyle = BorderStyle.FixedSingle
        }

        ' If the image cannot be loaded, the tile is still shown, empty, with its tooltip.
        Try
            pic.Image = Image.FromFile(fileName)
        Catch
        End Try

        Dim tipText As String = Path.GetFileName(fileName)
        tooltip1.SetToolTip(pic, tipText)

        ' Hovering shows the file name in the window title, and the title is not reset afterwards.
        AddHandler pic.MouseMove, Sub(s, e) Me.Text = tipText
        ' A PictureBox does not dispose its image, so the tile does it when the form or the grid disposes it.
        AddHandler pic.Disposed, Sub(s, e) If pic.Image IsNot Nothing Then pic.Image.Dispose()
        pnlImageGrid.Controls.Add(pic) 
    End Sub

End Class
