''' <summary>
''' Drives the real frmMAIN: a fresh folder per test for every path the program writes, zips
''' made on the spot, and a WinForms Timer that answers each modal dialog in turn.
''' </summary>
Module Harness

    Public Folder As String
    Private ReadOnly Pending As New List(Of Func(Of Form, Boolean))
    Private WithEvents Ticker As Timer
    ''' <summary>Captions of the message boxes answered, in order.</summary>
    Public ReadOnly Captions As New List(Of String)

    Public Sub NewFolder()
        Folder = Path.Combine(Path.GetTempPath(), "mzm-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder & "/songs")
        modMain.ConfigPath = Folder & "/Config.txt"
        modRegistration.KeyFilePath = Folder & "/RegKey.txt"
        modZip.UnZipPath = Folder & "/UnZip"
        modZip.PlayPath = Folder & "/Play"
        modMain.Config = New modMain.ConfigurationType
        Pending.Clear()
        Captions.Clear()
    End Sub

    Public Function MakeZip(ByVal name As String, ParamArray entries As String()) As String
        Dim zipPath As String = Folder & "/songs/" & name & ".zip"
        Directory.CreateDirectory(Path.GetDirectoryName(zipPath))
        Using zip As ZipArchive = ZipFile.Open(zipPath, ZipArchiveMode.Create)
            For Each entry As String In entries
                Using w As New StreamWriter(zip.CreateEntry(entry).Open())
                    w.Write("x")
                End Using
            Next
        End Using
        Return zipPath
    End Function

    Public Function Entries(ByVal zipPath As String) As String()
        Using zip As ZipArchive = ZipFile.OpenRead(zipPath)
            Return zip.Entries.Select(Function(e) e.FullName).OrderBy(Function(n) n).ToArray()
        End Using
    End Function

    Public Function Songs(Optional ByVal subFolder As String = "songs") As String()
        Return Directory.GetFiles(Folder & "/" & subFolder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(n) n).ToArray()
    End Function

    ''' <summary>Answers the next form of type T that shows; each form goes to the first handler that takes it.</summary>
    Public Sub Answer(Of T As Form)(ByVal act As Action(Of T))
        Enqueue(Function(f)
                    If Not TypeOf f Is T Then Return False
                    act(CType(f, T))
                    Return True
                End Function)
    End Sub

    ''' <summary>Clicks a button of the next message box (or InputBox) and notes its caption.</summary>
    Public Sub AnswerBox(ByVal button As String, Optional ByVal text As String = Nothing)
        Enqueue(Function(f)
                    Dim b As Button = AllControls(f).OfType(Of Button)().FirstOrDefault(Function(c) c.Text.Replace("&", "") = button)
                    If b Is Nothing OrElse f.GetType().Assembly Is GetType(frmMAIN).Assembly Then Return False
                    If text IsNot Nothing Then AllControls(f).OfType(Of TextBox)().First().Text = text
                    Captions.Add(f.Text)
                    b.PerformClick()
                    Return True
                End Function)
    End Sub

    Private Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    Private Sub Enqueue(ByVal handler As Func(Of Form, Boolean))
        Pending.Add(handler)
        If Ticker Is Nothing Then
            Ticker = New Timer With {.Interval = 50}
            Ticker.Start()
        End If
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            Dim handler As Func(Of Form, Boolean) = Pending.FirstOrDefault(Function(h) f.Visible AndAlso h(f))
            If handler IsNot Nothing Then Pending.Remove(handler)
        Next
    End Sub

    ''' <summary>
    ''' Opens frmMAIN as Sub Main does and imports the songs folder through frmImportTitles.
    ''' </summary>
    Public Function Open(Optional ByVal verify As Boolean = False, Optional ByVal synchronize As Boolean = False) As frmMAIN
        Answer(Of frmImportTitles)(Sub(d)
                                       d.lblPath.Text = Folder & "/songs"
                                       d.cbTestZips.Checked = verify
                                       d.cbSynchronizeContents.Checked = synchronize
                                       d.cmdOK.PerformClick()
                                   End Sub)
        Dim frm As New frmMAIN
        frm.Show()
        Return frm
    End Function

    ''' <summary>Selects the grid rows at the given indexes, as a click does.</summary>
    Public Sub SelectRows(ByVal frm As frmMAIN, ParamArray indexes As Integer())
        Dim grid As DataGridView = frm.ugTitles
        grid.ClearSelection()
        For Each i As Integer In indexes
            grid.Rows(i).Selected = True
        Next
    End Sub

    Public Function Cell(ByVal row As Integer, ByVal column As String) As String
        Return CStr(dtFiles.Rows(row)(column))
    End Function

End Module
