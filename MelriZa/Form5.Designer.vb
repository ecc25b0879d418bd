<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form5
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        rtbEnglish = New RichTextBox()
        lblArabicDate = New Label()
        lblEnglishDate = New Label()
        txtDriveLetter = New TextBox()
        lblWordCount = New Label()
        lblCharCount = New Label()
        lblTranslationPercent = New Label()
        lblAmendedFlag = New Label()
        btnClose = New Button()
        SuspendLayout()
        ' 
        ' rtbEnglish
        ' 
        rtbEnglish.Location = New Point(12, 46)
        rtbEnglish.Name = "rtbEnglish"
        rtbEnglish.Size = New Size(971, 468)
        rtbEnglish.TabIndex = 0
        rtbEnglish.Text = ""
        ' 
        ' lblArabicDate
        ' 
        lblArabicDate.AutoSize = True
        lblArabicDate.Location = New Point(12, 9)
        lblArabicDate.Name = "lblArabicDate"
        lblArabicDate.Size = New Size(63, 25)
        lblArabicDate.TabIndex = 1
        lblArabicDate.Text = "Label1"
        ' 
        ' lblEnglishDate
        ' 
        lblEnglishDate.AutoSize = True
        lblEnglishDate.Location = New Point(349, 9)
        lblEnglishDate.Name = "lblEnglishDate"
        lblEnglishDate.Size = New Size(63, 25)
        lblEnglishDate.TabIndex = 2
        lblEnglishDate.Text = "Label2"
        ' 
        ' txtDriveLetter
        ' 
        txtDriveLetter.Location = New Point(833, 9)
        txtDriveLetter.Name = "txtDriveLetter"
        txtDriveLetter.Size = New Size(150, 31)
        txtDriveLetter.TabIndex = 3
        ' 
        ' lblWordCount
        ' 
        lblWordCount.AutoSize = True
        lblWordCount.Location = New Point(12, 539)
        lblWordCount.Name = "lblWordCount"
        lblWordCount.Size = New Size(63, 25)
        lblWordCount.TabIndex = 4
        lblWordCount.Text = "Label1"
        ' 
        ' lblCharCount
        ' 
        lblCharCount.AutoSize = True
        lblCharCount.Location = New Point(196, 539)
        lblCharCount.Name = "lblCharCount"
        lblCharCount.Size = New Size(63, 25)
        lblCharCount.TabIndex = 5
        lblCharCount.Text = "Label1"
        ' 
        ' lblTranslationPercent
        ' 
        lblTranslationPercent.AutoSize = True
        lblTranslationPercent.Location = New Point(373, 539)
        lblTranslationPercent.Name = "lblTranslationPercent"
        lblTranslationPercent.Size = New Size(63, 25)
        lblTranslationPercent.TabIndex = 6
        lblTranslationPercent.Text = "Label1"
        ' 
        ' lblAmendedFlag
        ' 
        lblAmendedFlag.AutoSize = True
        lblAmendedFlag.Location = New Point(556, 539)
        lblAmendedFlag.Name = "lblAmendedFlag"
        lblAmendedFlag.Size = New Size(63, 25)
        lblAmendedFlag.TabIndex = 7
        lblAmendedFlag.Text = "Label1"
        ' 
        ' btnClose
        ' 
        btnClose.Location = New Point(871, 578)
        btnClose.Name = "btnClose"
        btnClose.Size = New Size(112, 34)
        btnClose.TabIndex = 8
        btnClose.Text = "Button1"
        btnClose.UseVisualStyleBackColor = True
        ' 
        ' Form5
        ' 
        AutoScaleDimensions = New SizeF(10F, 25F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(995, 624)
        Controls.Add(btnClose)
        Controls.Add(lblAmendedFlag)
        Controls.Add(lblTranslationPercent)
        Controls.Add(lblCharCount)
        Controls.Add(lblWordCount)
        Controls.Add(txtDriveLetter)
        Controls.Add(lblEnglishDate)
        Controls.Add(lblArabicDate)
        Controls.Add(rtbEnglish)
        Name = "Form5"
        Text = "Form5"
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents rtbEnglish As RichTextBox

    Friend WithEvents lblArabicDate As Label

    Friend WithEvents lblEnglishDate As Label

    Friend WithEvents txtDriveLetter As TextBox

    Friend WithEvents lblWordCount As Label

    Friend WithEvents lblCharCount As Label

    Friend WithEvents lblTranslationPercent As Label

    Friend WithEvents lblAmendedFlag As Label

    Friend WithEvents btnClose As Button
End Class
