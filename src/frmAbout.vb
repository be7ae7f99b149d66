''' <summary>
''' Shows the product name, the full version of the entry assembly that My.Application.Info reads,
''' and RegisteredTo. OK closes the box.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblProduct.Text = My.Application.Info.ProductName
        lblVersion.Text = "version " & My.Application.Info.Version.ToString
        lblRegisteredTo.Text = "Registered to: " & RegisteredTo
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

End Class
