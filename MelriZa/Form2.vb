' Keeps no title of its own: LawTitle reads and writes Form1's default-instance CurrentLawTitle,
' and the translate button opens Form5.
Partial Public Class Form2
    Public Property LawTitle() As String
        Get
            Return Form1.CurrentLawTitle
        End Get
        Set(ByVal value As String)
            Form1.CurrentLawTitle = value
        End Set
    End Property

    Private Sub btnTranslate_Click(sender As Object, e As EventArgs) Handles btnTranslate.Click
        ' Show is non-modal, so this form stays usable while Form5 is open.
        Form5.Show()
    End Sub

End Class
