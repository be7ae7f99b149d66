Partial Class frmImportTitles
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents lblPath As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cbSubFolders As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cbAutoCapitalize As System.Windows.Forms.CheckBox
    Friend WithEvents cbAutoConvertUnderscores As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cbSynchronizeContents As System.Windows.Forms.CheckBox
    Friend WithEvents cbTestZips As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportTitles))
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cbSubFolders = New System.Windows.Forms.CheckBox
        Me.cmdBrowse = New System.Windows.Forms.Button
        Me.lblPath = New System.Windows.Forms.Label
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.cbAutoCapitalize = New System.Windows.Forms.CheckBox
        Me.cbAutoConvertUnderscores = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cbTestZips = New System.Windows.Forms.CheckBox
        Me.cbSynchronizeContents = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        ' 
        Me.cmdCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCancel.Location = New System.Drawing.Point(355, 278)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdOK
        ' 
        Me.cmdOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOK.Location = New System.Drawing.Point(274, 278)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "&Import"
        '
        'GroupBox1
        ' 
        Me.GroupBox1.Controls.Add(Me.cbSubFolders)
        Me.GroupBox1.Controls.Add(Me.cmdBrowse)
        Me.GroupBox1.Controls.Add(Me.lblPath)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(12, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(418, 72)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Location of Zipped MP3+G Files"
        '
        'cbSubFolders
        ' 
        Me.cbSubFolders.Checked = True
        Me.cbSubFolders.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSubFolders.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbSubFolders.Location = New System.Drawing.Point(24, 48)
        Me.cbSubFolders.Name = "cbSubFolders"
        Me.cbSubFolders.Size = New System.Drawing.Size(208, 16)
        Me.cbSubFolders.TabIndex = 2
        Me.cbSubFolders.Text = "Include Files in Sub Folders"
        '
        'cmdBrowse
        ' 
        Me.cmdBrowse.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.cmdBrowse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdBrowse.Location = New System.Drawing.Point(354, 45)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(56, 23)
        Me.cmdBrowse.TabIndex = 1
        Me.cmdBrowse.Text = "Select"
        '
        'lblPath
        ' 
        Me.lblPath.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.lblPath.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPath.Location = New System.Drawing.Point(8, 16)
        Me.lblPath.Name = "lblPath"
        Me.lblPath.Size = New System.Drawing.Size(402, 29)
        Me.lblPath.TabIndex = 0
        '
        'GroupBox4
        ' 
        Me.GroupBox4.Controls.Add(Me.CheckBox2)
        Me.GroupBox4.Controls.Add(Me.CheckBox1)
        Me.GroupBox4.Controls.Add(Me.cbAutoCapitalize)
        Me.GroupBox4.Controls.Add(Me.cbAutoConvertUnderscores)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Location = New System.Drawing.Point(12, 86)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(418, 100)
        Me.GroupBox4.TabIndex = 15
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "MZM will perform the following actions on every zip file"
        '
        'CheckBox2
        ' 
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Enabled = False
        Me.CheckBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CheckBox2.Location = New System.Drawing.Point(24, 79)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(384, 16)
        Me.CheckBox2.TabIndex = 4
        Me.CheckBox2.Text = "Automatically add missing separators and fill in missing fields with a ""!"""
        '
        'CheckBox1
        ' 
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CheckBox1.Location = New System.Drawing.Point(24, 19)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(392, 16)
        Me.CheckBox1.TabIndex = 3
        Me.CheckBox1.Text = "Test files for write-access status.  Read-Only files won't be imported."
        '
        'cbAutoCapitalize
        ' 
        Me.cbAutoCapitalize.Checked = True
        Me.cbAutoCapitalize.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAutoCapitalize.Enabled = False
        Me.cbAutoCapitalize.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbAutoCapitalize.Location = New System.Drawing.Point(24, 59)
        Me.cbAutoCapitalize.Name = "cbAutoCapitalize"
        Me.cbAutoCapitalize.Size = New System.Drawing.Size(368, 16)
        Me.cbAutoCapitalize.TabIndex = 2
        Me.cbAutoCapitalize.Text = "Auto Capitalize (Example:   mcgraw, tim   to   McGraw, Tim )"
        '
        'cbAutoConvertUnderscores
        ' 
        Me.cbAutoConvertUnderscores.Checked = True
        Me.cbAutoConvertUnderscores.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAutoConvertUnderscores.Enabled = False
        Me.cbAutoConvertUnderscores.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbAutoConvertUnderscores.Location = New System.Drawing.Point(24, 35)
        Me.cbAutoConvertUnderscores.Name = "cbAutoConvertUnderscores"
        Me.cbAutoConvertUnderscores.Size = New System.Drawing.Size(368, 24)
        Me.cbAutoConvertUnderscores.TabIndex = 1
        Me.cbAutoConvertUnderscores.Text = "Convert Underscores to Spaces (Example:   xx_-_xx_xx   to   xx - xx xx )"
        '
        'GroupBox2
        ' 
        Me.GroupBox2.Controls.Add(Me.cbTestZips)
        Me.GroupBox2.Controls.Add(Me.cbSynchronizeContents)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 192)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(418, 68)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Import Options"
        '
        'cbTestZips
        ' 
        Me.cbTestZips.Checked = True
        Me.cbTestZips.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbTestZips.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbTestZips.Location = New System.Drawing.Point(24, 41)
        Me.cbTestZips.Name = "cbTestZips"
        Me.cbTestZips.Size = New System.Drawing.Size(384, 16)
        Me.cbTestZips.TabIndex = 6
        Me.cbTestZips.Text = "Verify each zip file contains a .cdg file and is not corrupt (record bad files)"
        '
        'cbSynchronizeContents
        ' 
        Me.cbSynchronizeContents.Checked = True
        Me.cbSynchronizeContents.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSynchronizeContents.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbSynchronizeContents.Location = New System.Drawing.Point(24, 19)
        Me.cbSynchronizeContents.Name = "cbSynchronizeContents"
        Me.cbSynchronizeContents.Size = New System.Drawing.Size(384, 16)
        Me.cbSynchronizeContents.TabIndex = 5
        Me.cbSynchronizeContents.Text = "Automatically synchronize zip content file names to match zip file name"
        '
        'frmImportTitles
        ' 
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(442, 313)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportTitles"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select MP3+G Zip Files Location"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
