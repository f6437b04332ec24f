' Lists the .scs archives in a game folder and extracts the chosen ones into a base folder. The
' Load handler reads both folders from MyData.SCS, and the two browse buttons can replace either
' one. Each change refreshes the list, which starts fully selected, and UpdateInterface, which
' enables Extract only when both folders are set. Extract hands the full paths of the selected
' archives to the central extraction routine while a working panel is shown.
Imports LordeTra.ClassSCS

Public Class MyControlToolSCSFilesManagerExtractSCSFiles
    Private GameFolder As String = ""
    Private BaseFolder As String = ""
    Private Sub DisplaySCSFiles()
        ListSCSFiles.Items.Clear()
        ' An empty game folder leaves the list empty, because Directory.GetFiles rejects an empty
        ' path.
        If GameFolder <> "" Then
            For Each filepath As String In IO.Directory.GetFiles(GameFolder, "*.scs")
                ' Only the file name is shown, and GetSelectedFiles rebuilds the full path by
                ' adding GameFolder in front.
                ListSCSFiles.Items.Add(MyLibs.Files.GetFileNoPath(filepath))
            Next
        End If
        ' Every listed archive starts selected, so all of them are extracted unless the user
        ' deselects some.
        For i As Integer = 0 To ListSCSFiles.Items.Count - 1
            ListSCSFiles.SetSelected(i, True)
        Next
    End Sub
    Private Sub UpdateInterface()
        LBaseFolder.Text = ""
        BExtract.Enabled = False
        If GameFolder <> "" AndAlso BaseFolder <> "" Then
            LBaseFolder.Text = BaseFolder
            BExtract.Enabled = True
        End If
    End Sub
    Private Function GetSelectedFiles() As List(Of String)
        Dim Files As New List(Of String)
        For Each item In ListSCSFiles.SelectedItems
            ' This is plain concatenation, so GameFolder must end with a backslash: "C:\Game\" +
            ' "base.scs" gives "C:\Game\base.scs".
            Files.Add(GameFolder + item)
        Next
        Return Files
    End Function
    Private Sub MyControlToolSCSFilesManagerExtractSCSFiles_Load(sender As Object, e As EventArgs) Handles Me.Load
        LBaseFolder.Text = ""
        GameFolder = MyData.SCS.GameFolder(EGame.NotSet, True)
        BaseFolder = MyData.SCS.BaseFolder(EGame.NotSet, True)
        DisplaySCSFiles()
        UpdateInterface()
    End Sub
    Private Sub BBrowse_Click(sender As Object, e As EventArgs) Handles BBrowse.Click
        Dim FolderBrowser As New FolderBrowserDialog With {.SelectedPath = GameFolder, .ShowNewFolderButton = True}
        If FolderBrowser.ShowDialog(Me) = DialogResult.OK Then
            GameFolder = FolderBrowser.SelectedPath
            ' GetSelectedFiles relies on this trailing backslash when it joins the folder and the
            ' file name.
            If Not GameFolder.EndsWith("\") Then GameFolder += "\"
            DisplaySCSFiles()
            UpdateInterface()
        End If
    End Sub
    Private Sub BBrowseForBaseFolder_Click(sender As Object, e As EventArgs) Handles BBrowseForBaseFolder.Click
        Dim FolderBrowser As New FolderBrowserDialog With {.SelectedPath = BaseFolder, .ShowNewFolderButton = True}
        If FolderBrowser.ShowDialog(Me) = DialogResult.OK Then
            BaseFolder = FolderBrowser.SelectedPath
            ' The trailing backslash lets BExtract_Click strip exactly one character, turning
            ' "D:\Out\" into "D:\Out".
            If Not BaseFolder.EndsWith("\") Then BaseFolder += "\"
            UpdateInterface()
        End If
    End Sub
    ''' <summary>
    ''' GetSelectedFiles runs twice, once for the panel count and once for the list, and both calls
    ''' read the same selection.
    ''' </summary>
    Private Sub BExtract_Click(sender As Object, e As EventArgs) Handles BExtract.Click

        ' -- Start displaying the working panel
        MyLibs.UI.StartWorkingPanel(GetSelectedFiles.Count, True, Nothing, True)

        ' -- Call the central function which extracts the SCS files and passes it the list of selected files
        MyCode.Main.ToolsForModders.SCSFileManager.ExtractSCSFiles.ExtractSCSFiles(GetSelectedFiles, BaseFolder.Substring(0, BaseFolder.Length - 1))

        ' -- Stop displaying the working panel
        MyLibs.UI.EndWorkingPanel()

        ' -- Display a warning message if the operation was cancelled
        If MyLibs.UI.WorkCanceled Then MsgBox("Files extracted before cancelling will remain in the base folder." + vbCrLf + vbCrLf + "The last extracted file may not be complete.")

    End Sub
End Class
