''' <summary>The rules the user actions rest on: parsing, capitals, Baltimore names, zip work, registration.</summary>
Public Class RuleTests

    ''' <summary>
    ''' xUnit builds a new instance for every test, so NewFolder runs before each test and no test
    ''' sees the zips another one made.
    ''' </summary>
    Public Sub New()
        NewFolder()
    End Sub

    ''' <summary>
    ''' "!" fills any missing part of the name. For example, "SC8125 - song" has no artist, so the
    ''' middle becomes "!". The code is upper-cased, and the artist and title are capitalised.
    ''' </summary>
    <Theory>
    <InlineData("Just a song", "! - ! - Just A Song")>
    <InlineData("Queen-Song", "! - ! - Queen-Song")>
    <InlineData("SC8125 - song", "SC8125 - ! - Song")>
    <InlineData("sc8125-01 queen - song", "SC8125-01 - Queen - Song")>
    <InlineData("SC1 -- Queen -- Song", "SC1 - Queen - Song")>
    <InlineData("SC8125-01-Song", "SC8125-01 - ! - Song")>
    <InlineData("SC8125-01-Queen-Song", "SC8125-01 - Queen - Song")>
    <InlineData("SC-8125-01-Queen-Song-2", "SC-8125 - 01 - Queen-Song-2")>
    <InlineData("sc1_-_mcdonald_-_st.louis-blues", "SC1 - McDonald - St.Louis-Blues")>
    Public Sub ParseSong_SplitsEachNameFormat(ByVal name As String, ByVal expected As String)
        ' ParseSong is an instance member of the form, so each case builds a new frmMAIN.
        Assert.Equal(expected, New frmMAIN().ParseSong(name))
    End Sub

    <Theory>
    <InlineData("The Song", "Song")>
    <InlineData("Song, The", "Song")>
    <InlineData("Song, A", "Song")>
    Public Sub GBCleanTitle_DropsArticles(ByVal title As String, ByVal expected As String)
        ' An article is dropped either from the front or from after a trailing comma.
        Assert.Equal(expected, GBCleanTitle(title))
    End Sub

    <Theory>
    <InlineData("The Who", "Who")>
    <InlineData("Beatles, The", "Beatles")>
    <InlineData("Mercury, Freddie & Queen", "Freddie Mercury & Queen")>
    Public Sub GBCleanArtist_DropsArticlesAndFlipsCommas(ByVal artist As String, ByVal expected As String)
        ' A "Last, First" part before the ampersand is flipped to "First Last", and the rest is
        ' kept.
        Assert.Equal(expected, GBCleanArtist(artist))
    End Sub

    <Fact>
    Public Sub RenameZipFile_RenamesKeepsSameNameAndRefusesExistingTarget()
        Dim a As String = MakeZip("a", "x.mp3", "x.cdg")
        MakeZip("taken", "y.mp3")
        ' Renaming to the zip's own name still returns True.
        Assert.True(RenameZipFile(a, "a"))
        ' The target already exists, so the rename is refused and both zips stay as they were.
        Assert.False(RenameZipFile(a, "taken"))
        Assert.Equal({"a.zip", "taken.zip"}, Songs())
        ' With this set, the entries inside the zip take the new base name and keep their
        ' extensions.
        Config.RenameZipContents = True
        Assert.True(RenameZipFile(a, "SC1-01 - A - T"))
        Assert.Equal({"SC1-01 - A - T.zip", "taken.zip"}, Songs())
        Assert.Equal({"SC1-01 - A - T.cdg", "SC1-01 - A - T.mp3"}, Entries(Folder & "/songs/SC1-01 - A - T.zip"))
    End Sub

    <Fact>
    Public Sub ContainsCDG_NeedsACdgAndDeletesDamagedZipsOnlyWhenSet()
        ' The extension test ignores case.
        Assert.True(ContainsCDG(MakeZip("upper", "X.MP3", "X.CDG")))
        Assert.False(ContainsCDG(MakeZip("none", "x.mp3")))
        Dim bad As String = Folder & "/songs/bad.zip"
        File.WriteAllText(bad, "not a zip")
        ' A damaged zip reads as False but is kept until DeleteDamagedZips is set.
        Assert.False(ContainsCDG(bad))
        Assert.True(File.Exists(bad))
        Config.DeleteDamagedZips = True
        Assert.False(ContainsCDG(bad))
        Assert.False(File.Exists(bad))
    End Sub

    <Fact>
    Public Sub UnZipFile_ExtractsFlatAndFailsOnADamagedZip()
        ' The directory entry is skipped, and nested files land flat in UnZip.
        Assert.True(UnZipFile(MakeZip("nested", "dir/", "dir/x.mp3", "x.cdg")))
        Assert.Equal({"x.cdg", "x.mp3"}, Songs("UnZip"))
        File.WriteAllText(Folder & "/songs/bad.zip", "not a zip")
        Assert.False(UnZipFile(Folder & "/songs/bad.zip"))
        ' A failed extraction leaves nothing behind in UnZip.
        Assert.Empty(Songs("UnZip"))
    End Sub

    <Fact>
    Public Sub Registration_RefusesAnEmptyNameAndAForgedKeyFile()
        Assert.False(ValidateKey("", 12151967))
        File.WriteAllText(KeyFilePath, """Someone"",""12345"",""1""")
        ' A key file with made-up contents leaves the program in trial mode.
        RegistrationCheck()
        Assert.False(Registered)
        Assert.Equal("Trial Mode", RegisteredTo)
    End Sub

End Class
