''' <summary>One test for each thing a user does from the main window, driven through frmMAIN.</summary>
Public Class JobTests
    Implements IDisposable

    ''' <summary>
    ''' Each test that opens a main window sets this field, so that Dispose can hide that window
    ''' afterwards.
    ''' </summary>
    Private frm As frmMAIN

    ''' <summary>
    ''' xUnit builds a new instance for every test. Each test therefore starts with its own folder,
    ''' a default Config, and no queued answers or captions from another test.
    ''' </summary>
    Public Sub New()
        NewFolder()
    End Sub

    ''' <summary>
    ''' Hides the window rather than closing it, because closing runs the Closing handler, which
    ''' saves Config.txt and ends the program. It then fails the test if the Harness timeout had to
    ''' close any dialog.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If frm IsNot Nothing Then frm.Hide()
        Assert.DoesNotContain(Captions, Function(c) c.StartsWith("UNANSWERED"))
    End Sub

    ''' <summary>
    ''' This is the test runner's version, which My.Application.Info reports while tests run.
    ''' Version labels are checked against it, not against the program's own 1.2.
    ''' </summary>
    Private ReadOnly EntryVersion As Version = Reflection.Assembly.GetEntryAssembly().GetName().Version

    ''' <summary>
    ''' Makes one zip holding an .mp3 and a .cdg, imports it and selects it as row 0. A menu command
    ''' or key then acts on exactly that file.
    ''' </summary>
    Private Function OpenOne(ByVal name As String, Optional ByVal synchronize As Boolean = False) As frmMAIN
        MakeZip(name, "a.mp3", "a.cdg")
        frm = Open(synchronize:=synchronize)
        SelectRow(frm, 0)
        Return frm
    End Function

    <Fact>
    Public Sub Start_SplashThenMaximizedMainWindowInTrialModeWithImportDialog()
        Dim splash As New frmSplash
        splash.Show()
        ' My.Application.Info reads the entry assembly: MZM.exe when started, the test runner here.
        Assert.Equal("version " & EntryVersion.ToString(2), splash.lblVersion.Text)
        Assert.Equal("1.2", GetType(frmMAIN).Assembly.GetName().Version.ToString(2))
        Dim until As DateTime = DateTime.Now.AddSeconds(5)
        ' Pumps messages so that the splash screen can close itself. The loop gives up after five
        ' seconds, and the assertion below then fails.
        While Not splash.IsDisposed AndAlso DateTime.Now < until
            Application.DoEvents()
        End While
        Assert.True(splash.IsDisposed)

        frm = Open()
        ' The import dialog is the first modal window answered, because Open queues its answer
        ' before showing frmMAIN.
        Assert.Equal("Select MP3+G Zip Files Location", Captions(0))
        Assert.Equal("Trial Mode", modRegistration.RegisteredTo)
        Assert.False(frm.ugTitles.MultiSelect)
    End Sub

    <Fact>
    Public Sub Import_ParsesRenamesAndCountsFailures()
        ' Underscores become spaces, the disc ID is upper-cased and words are capitalised. For
        ' example, sc8125-01_-_queen_-_bohemian rhapsody is expected back as SC8125-01 - Queen -
        ' Bohemian Rhapsody.zip.
        MakeZip("sc8125-01_-_queen_-_bohemian rhapsody", "a.mp3", "a.cdg")
        MakeZip("SC8125-02-Queen-Song", "b.mp3", "b.cdg")
        ' With no dash between artist and title, the artist is expected as the Blank mark ! and
        ' the rest as the title.
        MakeZip("SC8125-05 Queen Song", "e.mp3", "e.cdg")
        ' Two of the five zips are expected to fail: this one has no .cdg and the next is
        ' read-only. That leaves three rows, and both failed files keep their names on disk.
        MakeZip("SC1-03 - NoCdg - Song", "c.mp3")
        File.SetAttributes(MakeZip("SC1-04 - Locked - Song", "d.mp3", "d.cdg"), FileAttributes.ReadOnly)
        AnswerBox("Yes")
        Dim list As String = Nothing
        Answer(Of frmBadFiles)(Sub(f)
                                   list = f.txtBadFiles.Text
                                   f.cmdClose.PerformClick()
                               End Sub)
        frm = Open(verify:=True)
        Assert.Equal(3, dtFiles.Rows.Count)
        Dim row As DataRow = dtFiles.Select("DiscID = 'SC8125-01'").Single()
        Assert.Equal({"Queen", "Bohemian Rhapsody"}, {row("Artist"), row("Title")})
        Assert.Equal({"SC1-03 - NoCdg - Song.zip", "SC1-04 - Locked - Song.zip", "SC8125-01 - Queen - Bohemian Rhapsody.zip", "SC8125-02 - Queen - Song.zip", "SC8125-05 - ! - Queen Song.zip"}, Songs())
        Assert.Equal(2, list.Split({vbNewLine}, StringSplitOptions.RemoveEmptyEntries).Length)
        Assert.Contains("(Zip does not contain a cdg file or is corrupt)", list)
        ' Each failed file is listed by name, then three spaces, then the bracketed reason that
        ' TestWriteAccess returns.
        Assert.Contains("SC1-04 - Locked - Song.zip   (File is Read-Only)", list)
    End Sub

    <Fact>
    Public Sub Import_CancelOnTheProgressWindowStopsTheScan()
        MakeZip("sc1-01_-_a_-_b", "a.mp3")
        MakeZip("sc1-02_-_a_-_c", "a.mp3")
        frm = Open(prepare:=Sub(f)
                                ' Progress is a private field of frmMAIN, so reflection reads it
                                ' before the window shows. Cancel is clicked as soon as lbl2 first
                                ' shows text during the scan.
                                Dim progress = CType(GetType(frmMAIN).GetField("Progress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), frmProgress)
                                AddHandler progress.lbl2.TextChanged, Sub() If progress.lbl2.Text <> "" Then progress.cmdCancel.PerformClick()
                            End Sub)
        ' After the cancelled scan, no row is added and both zips keep their lowercase,
        ' underscored names.
        Assert.Equal(0, dtFiles.Rows.Count)
        Assert.Equal({"sc1-01_-_a_-_b.zip", "sc1-02_-_a_-_c.zip"}, Songs())
    End Sub

    <Fact>
    Public Sub ImportDialog_RefusesEmptyPathRootAndMissingFolder()
        ' These three OK answers match only message boxes, because AnswerBox skips forms from the
        ' program's own assembly. frmImportTitles therefore still reaches the handler queued after
        ' them.
        AnswerBox("OK")
        AnswerBox("OK")
        AnswerBox("OK")
        Answer(Of frmImportTitles)(Sub(d)
                                       ' An empty path, a drive root and a missing folder are each
                                       ' expected to be refused with a message box. Their captions
                                       ' are checked below in that order.
                                       For Each p As String In {"", "C:\", Folder & "/missing"}
                                           d.lblPath.Text = p
                                           d.cmdOK.PerformClick()
                                       Next
                                       d.cmdCancel.PerformClick()
                                   End Sub)
        frm = New frmMAIN
        frm.Show()
        Assert.Equal({"Select MP3+G Zip Files Location", "Human Error", "File System Limitation Error", "Human Error"}, Captions)
        ' Cancelling the dialog writes no Config.txt.
        Assert.False(File.Exists(ConfigPath))
    End Sub

    <Fact>
    Public Sub Settings_ImportDialogAndExitSaveAndLoadConfigReadsBack()
        frm = Open(verify:=True, synchronize:=True)
        ' Config is reset so that the values checked below can only come from the file that the
        ' import dialog saved.
        Config = New modMain.ConfigurationType
        LoadConfig()
        Assert.Equal(Folder & "/songs", Config.ImportPath)
        Assert.True(Config.TestZips And Config.RenameZipContents And Config.ImportSubFolders)
        frm.Hide()
        ' Exit must close the window: the Closing handler saves Config.txt, then ends the program.
        Answer(Of frmImportTitles)(Sub(d) d.cmdCancel.PerformClick())
        ' A second main window shows the import dialog again, which the queued Cancel answers.
        ' ExitProbe keeps the Closing handler from running.
        Dim probe As New ExitProbe
        frm = probe
        probe.Show()
        probe.menuExit.PerformClick()
        Assert.True(probe.ClosingRaised)
    End Sub

    ''' <summary>Records the Closing event instead of raising it, as its handler's End would stop the test run.</summary>
    Private Class ExitProbe
        Inherits frmMAIN
        Public ClosingRaised As Boolean
        ''' <summary>
        ''' MyBase.OnClosing is never called, so the Closing event never reaches frmMAIN's handler.
        ''' Setting Cancel keeps the window open for Dispose to hide.
        ''' </summary>
        Protected Overrides Sub OnClosing(ByVal e As ComponentModel.CancelEventArgs)
            ClosingRaised = True
            e.Cancel = True
        End Sub
    End Class

    <Fact>
    Public Sub Edit_OkRenamesAndCancelChangesNothing()
        OpenOne("SC1-01 - Queen - Song")
        Answer(Of frmEditFile)(Sub(f)
                                   Assert.Equal("SC1-01 - Queen - Song", f.lblFileName.Text)
                                   f.txtArtist.Text = "brian may"
                                   f.txtTitle.Text = ""
                                   f.cmdOK.PerformClick()
                               End Sub)
        ' Enter opens frmEditFile for the selected row. The artist is expected proper-cased to
        ' Brian May, and the emptied title is written as the Blank mark !.
        Press(frm, Keys.Enter)
        Assert.Equal({"SC1-01 - Brian May - !.zip"}, Songs())
        Assert.Equal("Brian May", Cell(0, "Artist"))

        Answer(Of frmEditFile)(Sub(f)
                                   f.txtArtist.Text = "Other"
                                   f.cmdCancel.PerformClick()
                               End Sub)
        ' Cancel in frmEditFile leaves the file name as it was.
        frm.cmEdit.PerformClick()
        Assert.Equal({"SC1-01 - Brian May - !.zip"}, Songs())
        ' The Cancel must not stop the next bulk action.
        Press(frm, Keys.S)
        ' S swaps artist and title, so SC1-01 - Brian May - ! becomes SC1-01 - ! - Brian May.
        Assert.Equal({"SC1-01 - ! - Brian May.zip"}, Songs())
    End Sub

    <Fact>
    Public Sub Play_ClearsLeftoversAndExtractsIntoPlayFolder()
        ' The file left in Play beforehand is expected to be gone once the main window has opened.
        Directory.CreateDirectory(PlayPath)
        File.WriteAllText(PlayPath & "/a.mp3", "left over")
        OpenOne("SC1-01 - Queen - Song")
        Assert.Empty(Songs("Play"))
        ' The last step, Process.Start of the .mp3, needs the system's opener, which Mono lacks.
        Record.Exception(Sub() Press(frm, Keys.P))
        ' Both entries of the selected zip are expected in Play, even if opening the .mp3 threw.
        Assert.Equal({"a.cdg", "a.mp3"}, Songs("Play"))
    End Sub

    <Fact>
    Public Sub ChangeArtist_RenamesAndEmptyAnswerChangesNothing()
        OpenOne("SC1-01 - Queen - Song")
        ' An empty InputBox answer leaves the file as it was. The second answer is proper-cased to
        ' The Who.
        AnswerBox("OK", "")
        frm.cmChangeArtist.PerformClick()
        Assert.Equal({"SC1-01 - Queen - Song.zip"}, Songs())
        AnswerBox("OK", "the who")
        frm.cmChangeArtist.PerformClick()
        Assert.Equal({"SC1-01 - The Who - Song.zip"}, Songs())
        Assert.Equal("The Who", Cell(0, "Artist"))
    End Sub

    <Fact>
    Public Sub ChangeDiscID_ReplacesLeftOfSecondDashAndAsksWhenTooFew()
        ' SC-8125-01 has two dashes. The part left of the second dash, SC-8125, is replaced by the
        ' upper-cased answer, giving ZZ-01.
        OpenOne("SC-8125-01 - Queen - Song")
        AnswerBox("OK", "zz")
        frm.cmChangeDiscIDLeft2.PerformClick()
        Assert.Equal({"ZZ-01 - Queen - Song.zip"}, Songs())
        ' ZZ-01 has only one dash, so the second run is expected to ask a question captioned Could
        ' Not Process File. Answering No leaves the file as it was.
        AnswerBox("OK", "yy")
        AnswerBox("No")
        frm.cmChangeDiscIDLeft2.PerformClick()
        Assert.Equal("Could Not Process File", Captions.Last())
        Assert.Equal({"ZZ-01 - Queen - Song.zip"}, Songs())
    End Sub

    <Fact>
    Public Sub SwapAndShift_ExchangeFieldsAndRename()
        OpenOne("SC1-01 - Queen - Song")
        Press(frm, Keys.S)
        Assert.Equal({"SC1-01 - Song - Queen.zip"}, Songs())
        ' Shift left moves each field one place left, and the disc ID wraps round to the title.
        ' The result is DiscID SONG (upper-cased), Artist Queen and Title Sc1-01 (proper-cased).
        frm.cmShiftLeft.PerformClick()
        Assert.Equal({"SONG - Queen - Sc1-01.zip"}, Songs())
        Assert.Equal({"SONG", "Queen", "Sc1-01"}, {Cell(0, "DiscID"), Cell(0, "Artist"), Cell(0, "Title")})
    End Sub

    <Fact>
    Public Sub Split_MovesCountedCharactersAndSkipsShortRows()
        MakeZip("SC1-01 - Queen - ABCDEFG", "a.mp3")
        MakeZip("SC1-02 - Queen - ABCD", "b.mp3")
        frm = Open()
        ' The same splitter choices run on each row in turn. The title ABCDEFG is expected to give
        ' its first three characters to the artist, while the row with ABCD is expected unchanged.
        For Each row As Integer In {0, 1}
            Answer(Of frmFieldSplitter)(Sub(f)
                                            f.ddlSplitField.SelectedIndex = 2
                                            f.ddlSplitCharacterNum.SelectedIndex = 3
                                            f.ddlSplitCharacter.SelectedIndex = 2
                                            f.ddlFromTheLeftRight.SelectedIndex = 0
                                            f.ddlCutContentsFrom.SelectedIndex = 0
                                            f.ddlAppendInsert.SelectedIndex = 0
                                            f.ddlDestinationField.SelectedIndex = 1
                                            f.cmdOK.PerformClick()
                                        End Sub)
            SelectRow(frm, row)
            frm.cmSplit.PerformClick()
        Next
        Assert.Equal({"SC1-01 - ABC - DEFG.zip", "SC1-02 - Queen - ABCD.zip"}, Songs())
    End Sub

    <Fact>
    Public Sub ForceAutoCaps_ProperCasesThenAutoCapitalizes()
        OpenOne("SC1-01 - PAUL MCCARTNEY - SONG")
        ' Proper case alone would give Mccartney. The expected McCartney shows the automatic
        ' capitalisation applied after it, and the title stays in capitals.
        frm.cmForceCapsArtist.PerformClick()
        Assert.Equal({"SC1-01 - Paul McCartney - SONG.zip"}, Songs())
    End Sub

    <Fact>
    Public Sub CorrectSingleDigitTracks_PadsTheTrack()
        OpenOne("SC8125-1 - Queen - Song")
        ' SC8125-1 has a one-digit track after the dash, which is expected to be padded to 01.
        frm.cmCorrectSingleDigitTracks.PerformClick()
        Assert.Equal({"SC8125-01 - Queen - Song.zip"}, Songs())
    End Sub

    <Fact>
    Public Sub Synchronize_RenamesContentsToZipName()
        OpenOne("SC1-01 - Queen - Song")
        ' Entries a.mp3 and a.cdg are expected to be renamed to the zip name plus each entry's own
        ' extension.
        frm.cmSynchronize.PerformClick()
        Assert.Equal({"SC1-01 - Queen - Song.cdg", "SC1-01 - Queen - Song.mp3"}, Entries(Folder & "/songs/SC1-01 - Queen - Song.zip"))
    End Sub

    <Fact>
    Public Sub Copy_CopiesAndAsksWhenTheNameIsThere()
        OpenOne("SC1-01 - Queen - Song")
        Config.CopyPath = Folder & "/out"
        Directory.CreateDirectory(Config.CopyPath)
        ' The first copy is answered OK and leaves the row in the grid. The second copy finds the
        ' name already in the folder and asks, and No is expected to end with a box captioned
        ' Could Not Process.
        AnswerBox("OK")
        frm.cmCopyFiles.PerformClick()
        Assert.Equal({"SC1-01 - Queen - Song.zip"}, Songs("out"))
        Assert.Equal(1, dtFiles.Rows.Count)
        AnswerBox("OK")
        AnswerBox("No")
        frm.cmCopyFiles.PerformClick()
        Assert.Equal("Could Not Process", Captions.Last())
    End Sub

    <Fact>
    Public Sub Move_MovesAndTheRowLeaves()
        OpenOne("SC1-01 - Queen - Song")
        Config.MovePath = Folder & "/out"
        Directory.CreateDirectory(Config.MovePath)
        AnswerBox("OK")
        ' A move, unlike a copy, is expected to remove both the source zip and its grid row.
        frm.cmMoveFiles.PerformClick()
        Assert.Equal({"SC1-01 - Queen - Song.zip"}, Songs("out"))
        Assert.Empty(Songs())
        Assert.Equal(0, dtFiles.Rows.Count)
    End Sub

    <Fact>
    Public Sub Export_StandardAndBaltimoreName()
        OpenOne("SC1-01 - Mercury, Freddie - The Song")
        Config.ExportStandardPath = Folder & "/std"
        Config.ExportBaltimorePath = Folder & "/balt"
        Directory.CreateDirectory(Config.ExportStandardPath)
        Directory.CreateDirectory(Config.ExportBaltimorePath)
        ' Standard export extracts the files under the zip's own name.
        AnswerBox("OK")
        frm.cmUnzipStandard.PerformClick()
        Assert.Equal({"SC1-01 - Mercury, Freddie - The Song.cdg", "SC1-01 - Mercury, Freddie - The Song.mp3"}, Songs("std"))
        AnswerBox("OK")
        ' Baltimore naming is expected to turn Mercury, Freddie into Freddie Mercury, drop the
        ' leading The of the title and put the disc ID last. The result is Song - Freddie Mercury
        ' SC1-01.
        AnswerBox("Yes")
        frm.cmUnzipBaltimore.PerformClick()
        Assert.Equal({"Song - Freddie Mercury SC1-01.cdg", "Song - Freddie Mercury SC1-01.mp3"}, Songs("balt"))
    End Sub

    <Fact>
    Public Sub Delete_NoKeepsYesRemoves()
        OpenOne("SC1-01 - Queen - Song")
        ' Delete asks first. No keeps the file, and Yes removes both the file and its row.
        AnswerBox("No")
        Press(frm, Keys.Delete)
        Assert.Single(Songs())
        AnswerBox("Yes")
        Press(frm, Keys.Delete)
        Assert.Empty(Songs())
        Assert.Equal(0, dtFiles.Rows.Count)
    End Sub

    <Fact>
    Public Sub SelectAll_RefusedInTrialMode()
        MakeZip("SC1-01 - Queen - Song", "a.mp3")
        MakeZip("SC1-02 - Queen - Other", "b.mp3")
        frm = Open()
        ' In Trial Mode, select-all is expected to be refused with a box captioned Trial Mode,
        ' leaving no row selected.
        AnswerBox("OK")
        frm.cmSelectAll.PerformClick()
        Assert.Equal("Trial Mode", Captions.Last())
        Assert.Equal(0, frm.ugTitles.Selected.Rows.Count)
    End Sub

    <Fact>
    Public Sub Help_PageStandsBesideTheProgram()
        ' The help page is looked for in a help folder beside the program's assembly, not beside
        ' the test runner.
        Dim exeFolder As String = Path.GetDirectoryName(GetType(frmMAIN).Assembly.Location)
        Assert.Contains("Select Music Folder", File.ReadAllText(exeFolder & "/help/index.htm"))
    End Sub

    <Fact>
    Public Sub About_ShowsProductVersionAndRegistration()
        frm = Open()
        Dim shown As String = Nothing
        Answer(Of frmAbout)(Sub(f)
                                shown = f.lblVersion.Text & "|" & f.lblRegisteredTo.Text
                                f.cmdOK.PerformClick()
                            End Sub)
        frm.menuAbout.PerformClick()
        ' About shows the full four-part version, whereas the splash test checks only two parts.
        Assert.Equal("version " & EntryVersion.ToString() & "|Registered to: Trial Mode", shown)
    End Sub

    <Fact>
    Public Sub Register_WrongKeyIsRefused()
        frm = Open()
        ' This OK answers the Invalid Key box, which opens while the frmRegister handler is still
        ' running. Harness runs handlers outside its tick, so this nested dialog still gets
        ' answered. Cancel then closes frmRegister, which stays open after a refused key.
        AnswerBox("OK")
        Answer(Of frmRegister)(Sub(f)
                                   f.txtName.Text = "Someone"
                                   f.txtKey.Text = "12345"
                                   f.cmdRegister.PerformClick()
                                   f.cmdCancel.PerformClick()
                               End Sub)
        frm.menuRegister.PerformClick()
        Assert.Equal("Invalid Key", Captions.Last())
        ' A refused key writes no key file and leaves the program unregistered.
        Assert.False(Registered)
        Assert.False(File.Exists(KeyFilePath))
    End Sub

End Class
