<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form5
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
