Public Class frmProgress

    ''' <summary>
    ''' Every bulk action shows this window first, so a Cancel left over from an earlier
    ''' dialog or run is cleared here.
    ''' </summary>
    Public Shadows Sub Show()
        Cancelled = False
        MyBase.Show()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Cancelled = True
    End Sub

End Class
