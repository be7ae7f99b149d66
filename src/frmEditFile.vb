Public Class frmEditFile

    Private Sub frmEditFile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblFileName.Text = sFileName
        txtDiscID.Text = sDiscID
        txtArtist.Text = sArtist
        txtTitle.Text = sTitle
    End Sub

    ''' <summary>
    ''' Writes the fields back for cmEdit_Click. A field left empty becomes Blank ("!"), as
    ''' ParseSong marks a field it could not find.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        sDiscID = UCase(Trim(txtDiscID.Text))
        sArtist = Trim(txtArtist.Text)
        sTitle = Trim(txtTitle.Text)
        If sDiscID = "" Then sDiscID = Blank
        If sArtist = "" Then sArtist = Blank
        If sTitle = "" Then sTitle = Blank
        Cancelled = False
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Cancelled = True
        Me.Close()
    End Sub

End Class
