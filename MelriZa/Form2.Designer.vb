<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        btnTranslate = New Button()
        SuspendLayout()
        ' 
        ' btnTranslate
        ' 
        btnTranslate.Location = New Point(12, 12)
        btnTranslate.Name = "btnTranslate"
        btnTranslate.Size = New Size(200, 40)
        btnTranslate.TabIndex = 0
        btnTranslate.Text = "Translate"
        btnTranslate.UseVisualStyleBackColor = True
        ' 
        ' Form2
        ' 
        AutoScaleDimensions = New SizeF(10F, 25F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(800, 450)
        Controls.Add(btnTranslate)
        Name = "Form2"
        Text = "Form2"
        ResumeLayout(False)
    End Sub

    Friend WithEvents rtbArticle As RichTextBox
    Friend WithEvents btnLoad As Button
    Friend WithEvents btnGoToArticle As Button
    Friend WithEvents txtArticleNumber As TextBox
    Friend WithEvents btnNewSearch As Button
    Friend WithEvents btnContinueSearch As Button
    Friend WithEvents txtSearchWord1 As TextBox
    Friend WithEvents chkAndWord As CheckBox
    Friend WithEvents txtSearchWord2 As TextBox
    Friend WithEvents btnNextArticle As Button
    Friend WithEvents btnPrevArticle As Button
    Friend WithEvents lblArticleCounter As Label
    Friend WithEvents btnPrintOne As Button
    Friend WithEvents btnPrint As Button
    Friend WithEvents btnSettings As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents btnCopyText As Button
    Friend WithEvents btnReportError As Button
    Friend WithEvents lblLetterBadge As Label
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents btnHkmJzai As Button
    Friend WithEvents btnHkmMadani As Button
    Friend WithEvents btnHkmIdari As Button
    Friend WithEvents lblPageBadge As Label
    Friend WithEvents pnlSwatch1 As Panel
    Friend WithEvents pnlSwatch3 As Panel
    Friend WithEvents pnlSwatch2 As Panel
    Friend WithEvents pnlSwatch4 As Panel
    Friend WithEvents btnTranslate As Button
    Friend WithEvents Txt_FrameColors As Panel
    Friend WithEvents lstFonts As ListBox
    Friend WithEvents chkShadow As CheckBox
    Friend WithEvents chkBold As CheckBox
    Friend WithEvents chkItalic As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtParagraphStart As TextBox
    Friend WithEvents txtShadowShift As TextBox
    Friend WithEvents TxtLineSpacing As TextBox
    Friend WithEvents TxtFontSize As TextBox
    Friend WithEvents TxtOutputTitle As TextBox
    Friend WithEvents TxtTitle As TextBox
    Friend WithEvents BtnShadowColor As Button
    Friend WithEvents BtnFontColor As Button
    Friend WithEvents pnlShadowColorPreview As Panel
    Friend WithEvents pnlFontColorPreview As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents txtMarginRight As TextBox
    Friend WithEvents txtMarginLeft As TextBox
    Friend WithEvents btnBackFromColors As Button
    Friend WithEvents Txt_Frame1 As Panel
    Friend WithEvents btnNormalParagraph As Button
    Friend WithEvents btnSubtitle As Button
    Friend WithEvents btnTitle As Button
    Friend WithEvents btnFinalParagraph As Button
    Friend WithEvents btnNumbering As Button
    Friend WithEvents btnPrintSpecifications As Button
    Friend WithEvents btnBackgroundColor As Button
    Friend WithEvents btnBackFromDetail As Button
    Friend WithEvents btnCloseSettings As Button
    Friend WithEvents btnSaveEdits As Button
    Friend WithEvents radioOnPrinter As RadioButton
    Friend WithEvents radioOnScreen As RadioButton
    Friend WithEvents pnlCopyPreview As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents btnCloseCopyPreview As Button
    Friend WithEvents rtbCopyPreview As RichTextBox
    Friend WithEvents pnlReportError As Panel
    Friend WithEvents radioNoteWrong As RadioButton
    Friend WithEvents radioArticleWrong As RadioButton
    Friend WithEvents radioFormatNote As RadioButton
    Friend WithEvents radioFormatArticle As RadioButton
    Friend WithEvents lblArticleRefText As Label
    Friend WithEvents txtOtherNotes As TextBox
    Friend WithEvents btnCloseReport As Button
    Friend WithEvents btnSaveReport As Button
    Friend WithEvents pnlPrintSetupF2 As Panel
    Friend WithEvents txtPageTo As TextBox
    Friend WithEvents txtPageFrom As TextBox
    Friend WithEvents lblPageTo As Label
    Friend WithEvents lblPageFrom As Label
    Friend WithEvents lstPrintersF2 As ListBox
    Friend WithEvents btnClosePrintSetupF2 As Button
    Friend WithEvents btnBeginPrintF2 As Button
End Class
