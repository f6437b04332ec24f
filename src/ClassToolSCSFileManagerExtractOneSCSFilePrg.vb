''' <summary>
''' Extracts entries from one SCS archive. ExtractOneSCSFile opens the archive as a ClassSCSBaseFile
''' only when none is passed, and the ByRef parameter hands the opened object back to the caller.
''' ExtractMultipleSCSFiles opens it once, reuses it for every entry, and always creates subfolders.
''' After each entry it advances progress and checks for cancellation, so a cancel takes effect only
''' after the current entry.
''' </summary>
Public Class ClassToolSCSFileManagerExtractOneSCSFilePrg
    'The menu button
    Private MenuButton As New MyControlMenuButton("SCS Files Manager &Menu", Nothing) With {.Dock = DockStyle.Right}

    'Return to the SCS Files Manager menu
    Private Sub ModsMenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToSCSFilesManagerMenu()
    End Sub

    Public Sub Start()
        AddHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        MyLibs.UI.ShowControl(New MyControlToolSCSFilesManagerExtractSingleSCSFile, MenuButton)
    End Sub

    Public Sub ExtractOneSCSFile(TempSCSFile As String, TempExtractTo As String, TempSCSEntryName As String, Optional TempCreateSubFolders As Boolean = False, Optional ByRef TempSCSBaseFile As ClassSCSBaseFile = Nothing)
        If IsNothing(TempSCSBaseFile) Then TempSCSBaseFile = New ClassSCSBaseFile(TempSCSFile)
        TempSCSBaseFile.ExtractFileTo(TempSCSEntryName, TempExtractTo, TempCreateSubFolders)
    End Sub

    Public Sub ExtractMultipleSCSFiles(TempSCSFile As String, TempExtractTo As String, TempSCSEntryNames As List(Of String), Optional ByRef TempSCSBaseFile As ClassSCSBaseFile = Nothing)
        If IsNothing(TempSCSBaseFile) Then TempSCSBaseFile = New ClassSCSBaseFile(TempSCSFile)
        For Each TempSCSEntryName In TempSCSEntryNames
            ExtractOneSCSFile(TempSCSFile, TempExtractTo, TempSCSEntryName, True, TempSCSBaseFile)
            MyLibs.UI.IncreaseWorkProgressValue(1)
            If MyLibs.UI.WorkCanceled Then Exit For
        Next
    End Sub
End Class
