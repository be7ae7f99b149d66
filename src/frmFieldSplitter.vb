' Lets the user choose split settings from seven drop-down lists, whose selected indices persist
' in Config between openings. Loading copies each stored index into its list, and OK copies every
' list's index back before closing. Cancel closes without writing anything.
Public Partial Class frmFieldSplitter

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

	Private Sub frmFieldSplitter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each stored index must be -1 or below the list's item count, or setting SelectedIndex
        ' throws.
        ddlSplitField.SelectedIndex = Config.ddlSplitField
        ddlSplitCharacterNum.SelectedIndex = Config.ddlSplitCharacterNum
        ddlSplitCharacter.SelectedIndex = Config.ddlSplitCharacter
        ddlFromTheLeftRight.SelectedIndex = Config.ddlFromTheLeftRight
        ddlCutContentsFrom.SelectedIndex = Config.ddlCutContentsFrom
        ddlAppendInsert.SelectedIndex = Config.ddlAppendInsert
        ddlDestinationField.SelectedIndex = Config.ddlDestinationField
	End Sub

	Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
		Close()
	End Sub

	Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Config is written only here, so choices made before Cancel or before closing the window
        ' are discarded.
        Config.ddlSplitField = ddlSplitField.SelectedIndex
        Config.ddlSplitCharacterNum = ddlSplitCharacterNum.SelectedIndex
        Config.ddlSplitCharacter = ddlSplitCharacter.SelectedIndex
        Config.ddlFromTheLeftRight = ddlFromTheLeftRight.SelectedIndex
        Config.ddlCutContentsFrom = ddlCutContentsFrom.SelectedIndex
        Config.ddlAppendInsert = ddlAppendInsert.SelectedIndex
        Config.ddlDestinationField = ddlDestinationField.SelectedIndex

		Close()
	End Sub

End Class
