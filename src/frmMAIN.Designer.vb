Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMAIN))
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.menuImport = New System.Windows.Forms.MenuItem()
        Me.menuExit = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.menuHelp = New System.Windows.Forms.MenuItem()
        Me.menuAbout = New System.Windows.Forms.MenuItem()
        Me.menuRegister = New System.Windows.Forms.MenuItem()
        Me.cmPopUp = New System.Windows.Forms.ContextMenu()
        Me.cmEdit = New System.Windows.Forms.MenuItem()
        Me.cmPlay = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.cmChangeArtist = New System.Windows.Forms.MenuItem()
        Me.cmChangeTitle = New System.Windows.Forms.MenuItem()
        Me.cmChangeDiscID = New System.Windows.Forms.MenuItem()
        Me.cmChangeDiscIDLeft1 = New System.Windows.Forms.MenuItem()
        Me.cmChangeDiscIDLeft2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem12 = New System.Windows.Forms.MenuItem()
        Me.cmChangeDiscIDEntire = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.cmSwapDA = New System.Windows.Forms.MenuItem()
        Me.cmSwapDT = New System.Windows.Forms.MenuItem()
        Me.cmSwapAT = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.cmShiftLeft = New System.Windows.Forms.MenuItem()
        Me.cmShiftRight = New System.Windows.Forms.MenuItem()
        Me.cmSplit = New System.Windows.Forms.MenuItem()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.cmForceCapsArtist = New System.Windows.Forms.MenuItem()
        Me.cmForceCapsTitle = New System.Windows.Forms.MenuItem()
        Me.cmForceCapsBoth = New System.Windows.Forms.MenuItem()
        Me.cmCorrectSingleDigitTracks = New System.Windows.Forms.MenuItem()
        Me.cmSynchronize = New System.Windows.Forms.MenuItem()
        Me.MenuItem10 = New System.Windows.Forms.MenuItem()
        Me.cmCopyFiles = New System.Windows.Forms.MenuItem()
        Me.cmMoveFiles = New System.Windows.Forms.MenuItem()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.cmUnzipStandard = New System.Windows.Forms.MenuItem()
        Me.cmUnzipBaltimore = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.cmDelete = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.cmSelectAll = New System.Windows.Forms.MenuItem()
        Me.ugTitles = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        CType(Me.ugTitles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "pdf"
        Me.SaveFileDialog1.FileName = "Song List"
        Me.SaveFileDialog1.Filter = "Adobe PDF|*.*"
        Me.SaveFileDialog1.InitialDirectory = "Desktop"
        Me.SaveFileDialog1.RestoreDirectory = True
        Me.SaveFileDialog1.Title = "Export Adobe Acrobat® File"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuImport, Me.menuExit})
        Me.MenuItem1.Text = "&File"
        '
        'menuImport
        '
        Me.menuImport.Index = 0
        Me.menuImport.Text = "&Select Music Folder"
        '
        'menuExit
        '
        Me.menuExit.Index = 1
        Me.menuExit.Text = "E&xit"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuHelp, Me.menuAbout, Me.menuRegister})
        Me.MenuItem2.Text = "&Help"
        '
        'menuHelp
        '
        Me.menuHelp.Index = 0
        Me.menuHelp.Text = "Help"
        '
        'menuAbout
        '
        Me.menuAbout.Index = 1
        Me.menuAbout.Text = "About"
        '
        'menuRegister
        '
        Me.menuRegister.Index = 2
        Me.menuRegister.Text = "Register/Activate"
        '
        'cmPopUp
        '
        Me.cmPopUp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmEdit, Me.cmPlay, Me.MenuItem6, Me.cmChangeArtist, Me.cmChangeTitle, Me.cmChangeDiscID, Me.MenuItem4, Me.cmSplit, Me.MenuItem9, Me.cmCorrectSingleDigitTracks, Me.cmSynchronize, Me.MenuItem10, Me.cmCopyFiles, Me.cmMoveFiles, Me.MenuItem11, Me.MenuItem3, Me.cmDelete, Me.MenuItem5, Me.cmSelectAll})
        '
        'cmEdit
        '
        Me.cmEdit.DefaultItem = True
        Me.cmEdit.Index = 0
        Me.cmEdit.Text = "Edit File"
        '
        'cmPlay
        '
        Me.cmPlay.Index = 1
        Me.cmPlay.Text = "Play File"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 2
        Me.MenuItem6.Text = "-"
        '
        'cmChangeArtist
        '
        Me.cmChangeArtist.Index = 3
        Me.cmChangeArtist.Text = "Change Artist for Selected File(s)"
        '
        'cmChangeTitle
        '
        Me.cmChangeTitle.Index = 4
        Me.cmChangeTitle.Text = "Change Title for Selected File(s)"
        '
        'cmChangeDiscID
        '
        Me.cmChangeDiscID.Index = 5
        Me.cmChangeDiscID.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmChangeDiscIDLeft1, Me.cmChangeDiscIDLeft2, Me.MenuItem12, Me.cmChangeDiscIDEntire})
        Me.cmChangeDiscID.Text = "Change DiscID for Selected File(s)"
        '
        'cmChangeDiscIDLeft1
        '
        Me.cmChangeDiscIDLeft1.Index = 0
        Me.cmChangeDiscIDLeft1.Text = "Replace Text to Left of First Dash"
        '
        'cmChangeDiscIDLeft2
        '
        Me.cmChangeDiscIDLeft2.Index = 1
        Me.cmChangeDiscIDLeft2.Text = "Replace Text to Left of Second Dash"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 2
        Me.MenuItem12.Text = "-"
        '
        'cmChangeDiscIDEntire
        '
        Me.cmChangeDiscIDEntire.Index = 3
        Me.cmChangeDiscIDEntire.Text = "Replace ENTIRE DiscID (BE CAREFUL!)"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 6
        Me.MenuItem4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem7, Me.MenuItem8})
        Me.MenuItem4.Text = "Swap Fields for Selected File(s)"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 0
        Me.MenuItem7.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmSwapDA, Me.cmSwapDT, Me.cmSwapAT})
        Me.MenuItem7.Text = "Swap"
        '
        'cmSwapDA
        '
        Me.cmSwapDA.Index = 0
        Me.cmSwapDA.Text = "DiscID <> Artist"
        '
        'cmSwapDT
        '
        Me.cmSwapDT.Index = 1
        Me.cmSwapDT.Text = "DiscID <> Title"
        '
        'cmSwapAT
        '
        Me.cmSwapAT.Index = 2
        Me.cmSwapAT.Text = "Artist <> Title"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 1
        Me.MenuItem8.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmShiftLeft, Me.cmShiftRight})
        Me.MenuItem8.Text = "Shift"
        '
        'cmShiftLeft
        '
        Me.cmShiftLeft.Index = 0
        Me.cmShiftLeft.Text = "Left (DiscID<Artist<Title and DiscID>Title)"
        '
        'cmShiftRight
        '
        Me.cmShiftRight.Index = 1
        Me.cmShiftRight.Text = "Right (DiscID>Aritst>Title and DiscID<Title)"
        '
        'cmSplit
        '
        Me.cmSplit.Index = 7
        Me.cmSplit.Text = "Split a Field for the Selected File(s)"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 8
        Me.MenuItem9.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmForceCapsArtist, Me.cmForceCapsTitle, Me.cmForceCapsBoth})
        Me.MenuItem9.Text = "Force Auto-Capitalization on Selected File(s)"
        '
        'cmForceCapsArtist
        '
        Me.cmForceCapsArtist.Index = 0
        Me.cmForceCapsArtist.Text = "for Artist"
        '
        'cmForceCapsTitle
        '
        Me.cmForceCapsTitle.Index = 1
        Me.cmForceCapsTitle.Text = "for Title"
        '
        'cmForceCapsBoth
        '
        Me.cmForceCapsBoth.Index = 2
        Me.cmForceCapsBoth.Text = "for Both Artist and Title"
        '
        'cmCorrectSingleDigitTracks
        '
        Me.cmCorrectSingleDigitTracks.Index = 9
        Me.cmCorrectSingleDigitTracks.Text = "Correct Single Digit Track Numbers for Selected File(s)"
        '
        'cmSynchronize
        '
        Me.cmSynchronize.Index = 10
        Me.cmSynchronize.Text = "Synchronize Content File Names for Selected File(s)"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 11
        Me.MenuItem10.Text = "-"
        '
        'cmCopyFiles
        '
        Me.cmCopyFiles.Index = 12
        Me.cmCopyFiles.Text = "Copy Selected File(s)"
        '
        'cmMoveFiles
        '
        Me.cmMoveFiles.Index = 13
        Me.cmMoveFiles.Text = "Move Selected File(s)"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 14
        Me.MenuItem11.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmUnzipStandard, Me.cmUnzipBaltimore})
        Me.MenuItem11.Text = "UnZip/Export Selected File(s)"
        '
        'cmUnzipStandard
        '
        Me.cmUnzipStandard.Index = 0
        Me.cmUnzipStandard.Text = "To Unzipped Standard Format (DiscID - Artist - Title)"
        '
        'cmUnzipBaltimore
        '
        Me.cmUnzipBaltimore.Index = 1
        Me.cmUnzipBaltimore.Text = "To Unzipped Baltimore Format (Title - Artist DiscID)"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 15
        Me.MenuItem3.Text = "-"
        '
        'cmDelete
        '
        Me.cmDelete.Index = 16
        Me.cmDelete.Shortcut = System.Windows.Forms.Shortcut.Del
        Me.cmDelete.Text = "DELETE Selected File(s)"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 17
        Me.MenuItem5.Text = "-"
        '
        'cmSelectAll
        '
        Me.cmSelectAll.Index = 18
        Me.cmSelectAll.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.cmSelectAll.Text = "Select All"
        '
        'ugTitles
        '
        Me.ugTitles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ugTitles.ContextMenu = Me.cmPopUp
        Me.ugTitles.Cursor = System.Windows.Forms.Cursors.Hand
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BorderColor = System.Drawing.Color.Transparent
        Appearance1.ForeColor = System.Drawing.Color.Black
        Me.ugTitles.DisplayLayout.Appearance = Appearance1
        Me.ugTitles.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.ugTitles.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugTitles.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        Me.ugTitles.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.Free
        Me.ugTitles.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTitles.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTitles.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.ugTitles.DisplayLayout.Override.CardAreaAppearance = Appearance2
        Me.ugTitles.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugTitles.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(214, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.Name = "Arial"
        Appearance3.FontData.SizeInPoints = 10.0!
        Appearance3.ForeColor = System.Drawing.Color.White
        Appearance3.TextHAlign = Infragistics.Win.HAlign.Left
        Appearance3.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.ugTitles.DisplayLayout.Override.HeaderAppearance = Appearance3
        Me.ugTitles.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ugTitles.DisplayLayout.Override.RowAlternateAppearance = Appearance4
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(214, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugTitles.DisplayLayout.Override.RowSelectorAppearance = Appearance5
        Me.ugTitles.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTitles.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Appearance6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(21, Byte), Integer))
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance6.ForeColor = System.Drawing.Color.Black
        Me.ugTitles.DisplayLayout.Override.SelectedRowAppearance = Appearance6
        Me.ugTitles.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugTitles.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugTitles.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugTitles.DisplayLayout.RowConnectorColor = System.Drawing.Color.Transparent
        Me.ugTitles.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None
        Me.ugTitles.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.ugTitles.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugTitles.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugTitles.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugTitles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugTitles.Location = New System.Drawing.Point(0, 0)
        Me.ugTitles.Name = "ugTitles"
        Me.ugTitles.Size = New System.Drawing.Size(592, 445)
        Me.ugTitles.TabIndex = 3
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "Where To?"
        '
        'frmMAIN
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(592, 445)
        Me.Controls.Add(Me.ugTitles)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu1
        Me.MinimumSize = New System.Drawing.Size(600, 400)
        Me.Name = "frmMAIN"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MP3+G Zip Manager"
        CType(Me.ugTitles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents menuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents menuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents menuRegister As System.Windows.Forms.MenuItem
    Friend WithEvents menuImport As System.Windows.Forms.MenuItem
    Friend WithEvents menuExit As System.Windows.Forms.MenuItem
    Friend WithEvents cmPopUp As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents cmEdit As System.Windows.Forms.MenuItem
    Friend WithEvents cmChangeArtist As System.Windows.Forms.MenuItem
    Friend WithEvents cmChangeTitle As System.Windows.Forms.MenuItem
    Friend WithEvents cmUnzipStandard As System.Windows.Forms.MenuItem
    Friend WithEvents cmUnzipBaltimore As System.Windows.Forms.MenuItem
    Friend WithEvents cmCopyFiles As System.Windows.Forms.MenuItem
    Friend WithEvents cmMoveFiles As System.Windows.Forms.MenuItem
    Friend WithEvents cmPlay As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents ugTitles As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents cmSelectAll As System.Windows.Forms.MenuItem
    Friend WithEvents cmDelete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents cmSwapAT As System.Windows.Forms.MenuItem
    Friend WithEvents cmSwapDT As System.Windows.Forms.MenuItem
    Friend WithEvents cmSwapDA As System.Windows.Forms.MenuItem
    Friend WithEvents cmShiftLeft As System.Windows.Forms.MenuItem
    Friend WithEvents cmShiftRight As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents cmForceCapsArtist As System.Windows.Forms.MenuItem
    Friend WithEvents cmForceCapsTitle As System.Windows.Forms.MenuItem
    Friend WithEvents cmForceCapsBoth As System.Windows.Forms.MenuItem
    Friend WithEvents cmChangeDiscID As System.Windows.Forms.MenuItem
    Friend WithEvents cmChangeDiscIDLeft1 As System.Windows.Forms.MenuItem
    Friend WithEvents cmChangeDiscIDLeft2 As System.Windows.Forms.MenuItem
    Friend WithEvents cmChangeDiscIDEntire As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents cmCorrectSingleDigitTracks As System.Windows.Forms.MenuItem
    Friend WithEvents cmSynchronize As System.Windows.Forms.MenuItem
    Friend WithEvents cmSplit As System.Windows.Forms.MenuItem

End Class
