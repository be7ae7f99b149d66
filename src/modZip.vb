Module modZip

    Public Enum TitleFormat
        MP3G_Standard
        MP3G_Baltimore
    End Enum

    Public UnZipPath As String = Application.StartupPath & "\UnZip"
    Public PlayPath As String = Application.StartupPath & "\Play"

    ''' <summary>The reason TestWriteAccess gave last, shown by ImportTitles.</summary>
    Public sTRM As String = ""

    ''' <summary>
    ''' Empties UnZipPath and extracts every file of the zip into it, without its folders. The
    ''' UnZip and Play folders are created here when missing.
    ''' </summary>
    Public Function UnZipFile(ByVal FullPath As String) As Boolean
        Try
            System.IO.Directory.CreateDirectory(UnZipPath)
            System.IO.Directory.CreateDirectory(PlayPath)
            For Each f As String In System.IO.Directory.GetFiles(UnZipPath)
                System.IO.File.Delete(f)
            Next
            Using zip As ZipArchive = ZipFile.OpenRead(FullPath)
                For Each entry As ZipArchiveEntry In zip.Entries
                    If entry.Name <> "" Then entry.ExtractToFile(UnZipPath & "\" & entry.Name, True)
                Next
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Renames the zip in its own folder to NewName & ".zip"; with Config.RenameZipContents on,
    ''' its files follow the new name too.
    ''' </summary>
    Public Function RenameZipFile(ByVal FullPath As String, ByVal NewName As String) As Boolean
        Dim oFI As New System.IO.FileInfo(FullPath)
        Dim sNewPath As String = oFI.DirectoryName & "\" & NewName & ".zip"
        Try
            ' File.Move refuses a target that exists; a change of case alone is a rename.
            If oFI.Name <> NewName & ".zip" Then System.IO.File.Move(FullPath, sNewPath)
        Catch ex As Exception
            Return False
        End Try
        If Config.RenameZipContents Then Return RenameZipFileContents(sNewPath, NewName)
        Return True
    End Function

    ''' <summary>
    ''' Each file in the zip is renamed to Name plus its own extension.
    ''' </summary>
    Public Function RenameZipFileContents(ByVal FullPath As String, ByVal Name As String) As Boolean
        Try
            Using zip As ZipArchive = ZipFile.Open(FullPath, ZipArchiveMode.Update)
                For Each entry As ZipArchiveEntry In New List(Of ZipArchiveEntry)(zip.Entries)
                    Dim sNew As String = Name & System.IO.Path.GetExtension(entry.Name)
                    If entry.Name = "" Or entry.FullName = sNew Then Continue For
                    Dim renamed As ZipArchiveEntry = zip.CreateEntry(sNew)
                    Using source As System.IO.Stream = entry.Open(), target As System.IO.Stream = renamed.Open()
                        source.CopyTo(target)
                    End Using
                    entry.Delete()
                Next
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True when the zip reads through and holds a .cdg file. A damaged zip is deleted when
    ''' Config.DeleteDamagedZips is on.
    ''' </summary>
    Public Function ContainsCDG(ByVal FullPath As String) As Boolean
        Dim bCDG As Boolean = False
        Try
            Using zip As ZipArchive = ZipFile.OpenRead(FullPath)
                For Each entry As ZipArchiveEntry In zip.Entries
                    Using s As System.IO.Stream = entry.Open()
                        s.CopyTo(System.IO.Stream.Null)
                    End Using
                    If LCase(entry.Name).EndsWith(".cdg") Then bCDG = True
                Next
            End Using
        Catch ex As Exception
            If Config.DeleteDamagedZips Then System.IO.File.Delete(FullPath)
            Return False
        End Try
        Return bCDG
    End Function

    ''' <summary>
    ''' Returns "" for a file that can be written, else the reason in brackets, kept in sTRM.
    ''' </summary>
    Public Function TestWriteAccess(ByVal FullPath As String) As String
        sTRM = ""
        Try
            If (System.IO.File.GetAttributes(FullPath) And System.IO.FileAttributes.ReadOnly) <> 0 Then
                sTRM = "(File is Read-Only)"
            Else
                Using s As New System.IO.FileStream(FullPath, System.IO.FileMode.Open, System.IO.FileAccess.ReadWrite)
                End Using
            End If
        Catch ex As Exception
            sTRM = "(File can not be opened for writing)"
        End Try
        Return sTRM
    End Function

End Module
