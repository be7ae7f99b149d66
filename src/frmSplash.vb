''' <summary>
''' Splash form that shows the application's major.minor version on load and disposes itself on the
''' first tick of its timer.
''' </summary>
Public Class frmSplash

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Dispose()
    End Sub

    Private Sub frmSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Version As String = My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString
        lblVersion.Text = "version " & Version
    End Sub

End Class
