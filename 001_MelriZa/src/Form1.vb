Partial Class Form1

    ''' <summary>
    ''' The title of the current law; Form2.LawTitle reads and writes it.
    ''' </summary>
    Public CurrentLawTitle As String

End Class
