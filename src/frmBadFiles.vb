''' <summary>
''' Copies modMain.S into the text box when the window loads, and Close shuts the window.
''' </summary>
Public Class frmBadFiles

    Private Sub frmBadFiles_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtBadFiles.Text = modMain.S
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class
