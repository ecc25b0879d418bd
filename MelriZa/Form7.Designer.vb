<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form7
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
        pnlImageGrid = New Panel()
        SuspendLayout()
        ' 
        ' pnlImageGrid
        ' 
        pnlImageGrid.Dock = DockStyle.Fill
        pnlImageGrid.Location = New Point(0, 0)
        pnlImageGrid.Name = "pnlImageGrid"
        pnlImageGrid.Size = New Size(800, 450)
        pnlImageGrid.TabIndex = 0
        ' 
        ' Form7
        ' 
        AutoScaleDimensions = New SizeF(10F, 25F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(800, 450)
        Controls.Add(pnlImageGrid)
        Name = "Form7"
        Text = "Form7"
        ResumeLayout(False)
    End Sub

    Friend WithEvents pnlImageGrid As Panel
End Class
