''' <summary>
''' Holds the program's shared state and startup code. Main shows the splash form, sets the zip
''' library licence, then runs the main form on the message loop. LoadConfig fills the Config
''' structure with defaults and then overrides them from a text file beside the executable.
''' SaveConfig writes the same fields back in the same order, and the other public fields are
''' module-wide working values.
''' </summary>
Module modMain

    Public dtFiles As New dsFiles.FilesDataTable
    Public dvSongs As DataView
    Public Const Blank As String = "!"
    Public Structure ConfigurationType
        Public ImportPath As String
        Public ImportSubFolders As Boolean
        Public ExportBaltimorePath As String
        Public ExportStandardPath As String
        Public CopyPath As String
        Public MovePath As String
        Public DeleteDamagedZips As Boolean
        Public RenameZipContents As Boolean
        Public TestZips As Boolean

        'save settings
        Public ddlSplitField As Integer
        Public ddlSplitCharacterNum As Integer
        Public ddlSplitCharacter As Integer
        Public ddlFromTheLeftRight As Integer
        Public ddlCutContentsFrom As Integer
        Public ddlAppendInsert As Integer
        Public ddlDestinationField As Integer
    End Structure

    Public Config As ConfigurationType
    Public ConfigPath As String = Application.StartupPath & "\Config.txt"

    Public Sub Main()
        Application.EnableVisualStyles()

        ' The splash is shown modelessly, and DoEvents lets it paint before the main form is
        ' built; its own timer disposes it later.
        Dim frmSplash As New frmSplash
        frmSplash.Show()
        frmSplash.Refresh()
        Application.DoEvents()

        ' The licence key must be set before the main form uses any zip component.
        Xceed.Zip.Licenser.LicenseKey = "YOUR-XCEED-ZIP-LICENSE-KEY"

        Dim frmMAIN As frmMAIN
        frmMAIN = New frmMAIN
        Application.Run(frmMAIN)
    End Sub

    Public Cancelled As Boolean
    Public CurrentRecord As Long
    Public S As String
    Public sSeparator As String
    Public iSL As Integer
    Public sField As String
    Public sTitle As String
    Public sArtist As String
    Public sDiscID As String
    Public sFileName As String
    Public sFilePath As String

    ''' <summary>
    ''' Defaults are assigned first, so a missing, short or unreadable file leaves the remaining
    ''' fields at these values, while values read before a failure are kept.
    ''' </summary>
    Public Sub LoadConfig()
        ''initializes config settings
        Config.ImportPath = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        Config.ImportSubFolders = True
        Config.ExportBaltimorePath = ""
        Config.ExportStandardPath = ""
        Config.CopyPath = ""
        Config.MovePath = ""
        Config.DeleteDamagedZips = False
        Config.RenameZipContents = False
        Config.TestZips = False
        ''

        ''check for file
        Try
            If System.IO.File.Exists(ConfigPath) Then
                ''load values
                FileOpen(1, ConfigPath, OpenMode.Input)
                Input(1, Config.ImportPath)
                Input(1, Config.ImportSubFolders)
                Input(1, Config.ExportBaltimorePath)
                Input(1, Config.ExportStandardPath)
                Input(1, Config.CopyPath)
                Input(1, Config.MovePath)
                Input(1, Config.DeleteDamagedZips)
                Input(1, Config.RenameZipContents)
                Input(1, Config.TestZips)
            End If
        Catch e As Exception
            'do nothing
        End Try
        ' File number 1 is closed whether or not the file existed or the read succeeded.
        FileClose(1)
    End Sub

    Public Sub SaveConfig()
        ''delete file and recreate
        Try
            ' Deleting first means a failed write leaves no complete settings file behind, so the
            ' next LoadConfig falls back to its defaults.
            If System.IO.File.Exists(ConfigPath) Then
                System.IO.File.Delete(ConfigPath)
            End If
            FileOpen(1, ConfigPath, OpenMode.Output, OpenAccess.Write)
            Write(1, Config.ImportPath)
            Write(1, Config.ImportSubFolders)
            Write(1, Config.ExportBaltimorePath)
            Write(1, Config.ExportStandardPath)
            Write(1, Config.CopyPath)
            Write(1, Config.MovePath)
            Write(1, Config.DeleteDamagedZips)
            Write(1, Config.RenameZipContents)
            Write(1, Config.TestZips)
        Catch e As Exception
            MsgBox("Your settings could not be saved to " + ConfigPath + Chr(10) + Chr(10) + e.Message, MsgBoxStyle.Exclamation, "Settings Not Saved")
        End Try
        FileClose(1)
    End Sub

End Module
