' Lets the user choose an import folder and three import options. The options are loaded from
' Config when the form opens and written back only when OK passes validation. OK then saves the
' config and sets Cancelled to False before closing; Cancel sets it to True and changes nothing in
' Config.
Option Strict On
Option Explicit On 

Imports System.Windows.Forms

Public Class frmImportTitles
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    Private Sub frmImportTitles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblPath.Text = Config.ImportPath
        cbSubFolders.Checked = Config.ImportSubFolders
        cbSynchronizeContents.Checked = Config.RenameZipContents
        cbTestZips.Checked = Config.TestZips
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click

        ' The dialog starts at the saved path, not at the label, so browsing a second time opens
        ' at the saved folder rather than the one just picked.
        FolderBrowserDialog1.SelectedPath = Config.ImportPath
        ' Cancel or an empty selection leaves the label unchanged.
        If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        If FolderBrowserDialog1.SelectedPath = "" Then Exit Sub
        lblPath.Text = FolderBrowserDialog1.SelectedPath

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        If lblPath.Text = "" Then
            MsgBox("You must first select a folder.", MsgBoxStyle.Critical, "Human Error")
            Exit Sub
        End If

        ' A drive root such as "C:\" is three characters long, so this check catches it. It also
        ' rejects any other path of one to three characters.
        If Len(lblPath.Text) > 0 And Len(lblPath.Text) <= 3 Then
            MsgBox("You can not choose the root of a drive as your starting point.  If you have multiple music folders in the root, move them into a single folder and choose that as your starting point.", MsgBoxStyle.Critical, "File System Limitation Error")
            Exit Sub
        End If

        Try
            Dim di As New System.IO.DirectoryInfo(lblPath.Text)
            ' The message is never shown. Throwing sends a missing folder to the same Catch as a
            ' path the constructor rejects.
            If Not di.Exists Then Throw New Exception("doesn't matter")
        Catch ex As Exception
            MsgBox("Folder Doesn't Exist", MsgBoxStyle.Critical, "Human Error")
            Exit Sub
        End Try

        ' Config changes only after every check passes, so Cancel or a failed check keeps the
        ' earlier settings.
        Config.ImportPath = lblPath.Text
        Config.ImportSubFolders = cbSubFolders.Checked
        Config.RenameZipContents = cbSynchronizeContents.Checked
        Config.TestZips = cbTestZips.Checked

        SaveConfig()

        Cancelled = False
        Me.Close()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Cancelled = True
        Me.Close()
    End Sub

End Class
