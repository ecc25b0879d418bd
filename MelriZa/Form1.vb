Partial Class Form1

    ''' <summary>
    ''' The title of the current law; Form2.LawTitle reads and writes it.
    ''' </summary>
    Public CurrentLawTitle As String

    Private Sub btnShowClassificationView_Click(sender As Object, e As EventArgs) Handles btnShowClassificationView.Click
        Form7.Show()
    End Sub

End Class
