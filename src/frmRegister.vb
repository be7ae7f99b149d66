Public Class frmRegister

    ''' <summary>
    ''' A key is accepted only through ValidateKey; it is then written by CreateKey and read
    ''' back through RegistrationCheck and PiratedKeyCheck, as the program does at start.
    ''' </summary>
    Private Sub cmdRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRegister.Click
        Dim Key As Integer
        Integer.TryParse(Trim(txtKey.Text), Key)

        If ValidateKey(txtName.Text, Key) = False Then
            MsgBox("The name and key do not match.  Check them and try again.", MsgBoxStyle.Exclamation, "Invalid Key")
            Exit Sub
        End If

        CreateKey(Trim(txtName.Text), Key)
        RegistrationCheck()
        PiratedKeyCheck()

        If Registered Then
            MsgBox("Thank you.  MZM is registered to " & RegisteredTo & ".", MsgBoxStyle.Information, "Registered")
        Else
            MsgBox("The key could not be activated.  MZM stays in Trial Mode.", MsgBoxStyle.Exclamation, "Not Registered")
        End If
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

End Class
