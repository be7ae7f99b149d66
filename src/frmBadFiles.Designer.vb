<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBadFiles
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtBadFiles As System.Windows.Forms.TextBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtBadFiles = New System.Windows.Forms.TextBox
        Me.cmdClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtBadFiles
        '
        Me.txtBadFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBadFiles.Location = New System.Drawing.Point(12, 12)
        Me.txtBadFiles.Multiline = True
        Me.txtBadFiles.Name = "txtBadFiles"
        Me.txtBadFiles.ReadOnly = True
        Me.txtBadFiles.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtBadFiles.Size = New System.Drawing.Size(568, 300)
        Me.txtBadFiles.TabIndex = 0
        Me.txtBadFiles.WordWrap = False
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(505, 320)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 1
        Me.cmdClose.Text = "Close"
        '
        'frmBadFiles
        '
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(592, 353)
        Me.Controls.Add(Me.txtBadFiles)
        Me.Controls.Add(Me.cmdClose)
        Me.Name = "frmBadFiles"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Files Not Processed"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
