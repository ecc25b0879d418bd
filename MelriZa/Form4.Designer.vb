<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form4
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

    Friend WithEvents lstDocuments As ListBox
    Friend WithEvents picViewer As PictureBox
    Friend WithEvents btnPrevPage As Button
    Friend WithEvents btnNextPage As Button
    Friend WithEvents txtGoToPage As TextBox
    Friend WithEvents btnGoToPage As Button
    Friend WithEvents lblPageInfo As Label
    Friend WithEvents btnZoomOut As Button
    Friend WithEvents btnZoomIn As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents lblStatus As Label
End Class
