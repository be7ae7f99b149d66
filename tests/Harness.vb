''' <summary>
''' Drives the real frmMAIN: a fresh folder per test for every path the program writes, zips
''' made on the spot, and a WinForms Timer that answers each modal dialog in turn.
''' </summary>
Module Harness

    Public Folder As String
    Private ReadOnly Pending As New List(Of Tuple(Of Func(Of Form, Boolean), Action(Of Form)))
    Private ReadOnly Seen As New Dictionary(Of Form, DateTime)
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

    ''' <summary>Answers the next form of type T that shows.</summary>
    Public Sub Answer(Of T As Form)(ByVal act As Action(Of T))
        Enqueue(Function(f) TypeOf f Is T, Sub(f) act(CType(f, T)))
    End Sub

    ''' <summary>Clicks a button of the next message box, InputBox or folder browser, typing text first if given.</summary>
    Public Sub AnswerBox(ByVal button As String, Optional ByVal text As String = Nothing)
        Enqueue(Function(f) f.GetType().Assembly IsNot GetType(frmMAIN).Assembly AndAlso FindButton(f, button) IsNot Nothing,
                Sub(f)
                    If text IsNot Nothing Then AllControls(f).OfType(Of TextBox)().First().Text = text
                    FindButton(f, button).PerformClick()
                End Sub)
    End Sub

    Private Function FindButton(ByVal f As Form, ByVal text As String) As Button
        Return AllControls(f).OfType(Of Button)().FirstOrDefault(Function(c) c.Text.Replace("&", "") = text)
    End Function

    Private Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    Private Sub Enqueue(ByVal match As Func(Of Form, Boolean), ByVal act As Action(Of Form))
        Pending.Add(Tuple.Create(match, act))
        If Ticker Is Nothing Then
            Ticker = New Timer With {.Interval = 50}
            Ticker.Start()
        End If
    End Sub

    ''' <summary>
    ''' Hands each modal dialog that shows to the first handler that takes it, outside the tick
    ''' so that the handler may open further dialogs, and notes its caption. A dialog left
    ''' unanswered for 10 s is closed, so that a test fails instead of hanging.
    ''' </summary>
    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Not f.Modal OrElse Seen.ContainsKey(f) AndAlso Seen(f) = DateTime.MinValue Then Continue For
            If Not Seen.ContainsKey(f) Then
                Seen(f) = DateTime.Now
                AddHandler f.VisibleChanged, Sub() Seen.Remove(f)
            End If
            Dim handler = Pending.FirstOrDefault(Function(h) h.Item1(f))
            If handler IsNot Nothing Then
                Pending.Remove(handler)
                Seen(f) = DateTime.MinValue
                Captions.Add(f.Text)
                f.BeginInvoke(Sub() handler.Item2.Invoke(f))
            ElseIf (DateTime.Now - Seen(f)).TotalSeconds > 10 Then
                Seen(f) = DateTime.MinValue
                Captions.Add("UNANSWERED " & f.Text)
                f.Dispose()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens frmMAIN as Sub Main does and imports the songs folder through frmImportTitles.
    ''' </summary>
    Public Function Open(Optional ByVal verify As Boolean = False, Optional ByVal synchronize As Boolean = False, Optional ByVal prepare As Action(Of frmMAIN) = Nothing) As frmMAIN
        Answer(Of frmImportTitles)(Sub(d)
                                       d.lblPath.Text = Folder & "/songs"
                                       d.cbTestZips.Checked = verify
                                       d.cbSynchronizeContents.Checked = synchronize
                                       d.cmdOK.PerformClick()
                                   End Sub)
        Dim frm As New frmMAIN
        If prepare IsNot Nothing Then prepare(frm)
        frm.Show()
        Return frm
    End Function

    ''' <summary>Selects one grid row, as a click does.</summary>
    Public Sub SelectRow(ByVal frm As frmMAIN, ByVal index As Integer)
        Dim grid As DataGridView = frm.ugTitles
        grid.ClearSelection()
        grid.Rows(index).Selected = True
    End Sub

    ''' <summary>Presses a key on frmMAIN, which sees it first (KeyPreview).</summary>
    Public Sub Press(ByVal frm As frmMAIN, ByVal key As Keys)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {New KeyEventArgs(key)})
    End Sub

    Public Function Cell(ByVal row As Integer, ByVal column As String) As String
        Return CStr(dtFiles.Rows(row)(column))
    End Function

End Module
