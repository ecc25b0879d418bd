<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        btnShowClassificationView = New Button()
        SuspendLayout()
        ' 
        ' btnShowClassificationView
        ' 
        btnShowClassificationView.Location = New Point(12, 12)
        btnShowClassificationView.Name = "btnShowClassificationView"
        btnShowClassificationView.Size = New Size(200, 40)
        btnShowClassificationView.TabIndex = 0
        btnShowClassificationView.Text = "Classification"
        btnShowClassificationView.UseVisualStyleBackColor = True
        ' 
        ' Form1
        ' 
        AutoScaleDimensions = New SizeF(10F, 25F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(800, 450)
        Controls.Add(btnShowClassificationView)
        Name = "Form1"
        Text = "Form1"
        ResumeLayout(False)
    End Sub

    Friend WithEvents pnlToolbar As Panel
    Friend WithEvents Button4 As Button
    Friend WithEvents btnHelp2 As Button
    Friend WithEvents btnChangePassword As Button
    Friend WithEvents btnHelp1 As Button
    Friend WithEvents lblKhasBilSada As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents cboVersion As ComboBox
    Friend WithEvents btnClearArticleList As Button
    Friend WithEvents btnToggleSearchScope As Button
    Friend WithEvents btnPrintIcon As Button
    Friend WithEvents btnResetArticle As Button
    Friend WithEvents btnPrintIcon1 As Button
    Friend WithEvents btnShowClassificationView As Button
    Friend WithEvents btnBackToClassification As Button
    Friend WithEvents btnRelatedRegulations As Button
    Friend WithEvents btnUpdate As Button
    Friend WithEvents lblAvailableVersions As Label
    Friend WithEvents lblConnectionBadge As Label
    Friend WithEvents pnlSearchCounters As Panel
    Friend WithEvents lblSearchTotal As Label
    Friend WithEvents lblSearchWord As Label
    Friend WithEvents lblSearchIndex As Label
    Friend WithEvents lblLetters As Label
    Friend WithEvents lblClassification As Label
    Friend WithEvents lblSubjects As Label
    Friend WithEvents lblArticleIndex As Label
    Friend WithEvents lstLetters As ListBox
    Friend WithEvents lstClassification As ListBox
    Friend WithEvents lstSubjects As ListBox
    Friend WithEvents lstArticleIndex As ListBox
    Friend WithEvents grpSearchScope As GroupBox
    Friend WithEvents btnSearchInLaw As Button
    Friend WithEvents btnSearchForLaw As Button
    Friend WithEvents radioAmendIndex As RadioButton
    Friend WithEvents radioFullText As RadioButton
    Friend WithEvents radioTitles As RadioButton
    Friend WithEvents radioSubjects As RadioButton
    Friend WithEvents txtSearch2 As TextBox
    Friend WithEvents chkBothWords As CheckBox
    Friend WithEvents pnlSearchResults As Panel
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents lstSearchResults As ListBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtSearchResultType As TextBox
    Friend WithEvents txtSearchResultName As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents btnCloseSearchResults As Button
    Friend WithEvents pnlPrintSetup As Panel
    Friend WithEvents lstPrinters As ListBox
    Friend WithEvents txtMarginRight As TextBox
    Friend WithEvents txtMarginTop As TextBox
    Friend WithEvents radioPaperA4 As RadioButton
    Friend WithEvents radioPaperLegal As RadioButton
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents btnStartPrint As Button
End Class
