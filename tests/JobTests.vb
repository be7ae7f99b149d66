Public Class JobTests
    Implements IDisposable

    Private frm As frmMAIN

    Public Sub New()
        NewFolder()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If frm IsNot Nothing Then frm.Hide()
    End Sub

    <Fact>
    Public Sub Import_ParsesRenamesAndCountsFailures()
        MakeZip("sc8125-01_-_queen_-_bohemian rhapsody", "a.mp3", "a.cdg")
        MakeZip("SC8125-02-Queen-Song", "b.mp3", "b.cdg")
        MakeZip("SC1-03 - NoCdg - Song", "c.mp3")
        AnswerBox("No")
        frm = Open(verify:=True)
        Assert.Equal(2, dtFiles.Rows.Count)
        Assert.Equal({"SC1-03 - NoCdg - Song.zip", "SC8125-01 - Queen - Bohemian Rhapsody.zip", "SC8125-02 - Queen - Song.zip"}, Songs())
        Assert.Equal("Queen", Cell(0, "Artist"))
        Assert.Single(Captions)
    End Sub

End Class
