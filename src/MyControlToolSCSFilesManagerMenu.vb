Public Class MyControlToolSCSFilesManagerMenu
    Private Sub BExtractSCSFiles_Click(sender As Object, e As EventArgs) Handles BExtractSCSFiles.Click
        ' An empty game folder makes the click do nothing, so extraction starts only once a folder
        ' is set; the convert buttons skip this check.
        If MyData.SCS.GameFolder = "" Then Exit Sub
        MyCode.Main.ToolsForModders.SCSFileManager.ExtractSCSFiles.Start()
    End Sub

    Private Sub BExtractOneSCSFile_Click(sender As Object, e As EventArgs) Handles BExtractOneSCSFile.Click
        ' Same guard as full extraction: without a game folder, nothing happens.
        If MyData.SCS.GameFolder = "" Then Exit Sub
        MyCode.Main.ToolsForModders.SCSFileManager.ExtractOneSCSFile.Start()
    End Sub

    Private Sub BConvertAllBaseFiles_Click(sender As Object, e As EventArgs) Handles BConvertAllBaseFiles.Click
        MyCode.Main.ToolsForModders.SCSFileManager.ConvertFolder.Start()
        ' The cancel flag is read after Start returns, so the message reports how that conversion
        ' run ended.
        If MyLibs.UI.WorkCanceled Then
            MsgBox("Files converted before cancelling will remain in the folder." & vbCrLf & vbCrLf & "The last converted file may not be complete.")
        Else
            MsgBox("Done.")
        End If
    End Sub

    Private Sub BConvert3DModelFile_Click(sender As Object, e As EventArgs) Handles BConvert3DModelFile.Click
        ' No completion message follows here, unlike the folder conversion.
        MyCode.Main.ToolsForModders.SCSFileManager.Convert3DFile.Start()
    End Sub
End Class
