''' <summary>
''' Packs a drivers mod. Start shows the pack selector control, and StartPacking builds the mod
''' content in a working folder, zips it into the game's mod folder and deletes the folder. When a
''' non-empty base path is given, the run counts as a test: content is built, but the zip and the
''' cleanup are skipped. The working panel tracks two progress steps.
''' </summary>
Public Class ClassDriversModPackModPrg

    Private MenuButton As New MyControlMenuButton("Drivers &Menu", Nothing) With {.Dock = DockStyle.Right}

    Private Sub ModsMenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToDriversModMenu()
    End Sub

    Public Sub Start()
        AddHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        Dim TempControl As New MyControlModDriverPackModSelector
        MyLibs.UI.ShowControl(TempControl, MenuButton)
    End Sub

    Public Sub StartPacking(ByRef TempMod As ClassDataModsDriversMod, TempGame As ClassSCS.EGame, Optional ByVal TempBasePath As String = "", Optional ByVal TempAddMissingDrivers As Boolean = False)
        Dim IsTest As Boolean = False
        MyLibs.UI.StartWorkingPanel(2, True, Nothing, True)
        ' An empty path means a real pack into the configured drivers base path. Any other path
        ' marks a test run.
        If TempBasePath = "" Then
            TempBasePath = MyData.Mods.Drivers.BasePath
        Else
            IsTest = True
        End If
        Dim BaseHistoryPicture As Image = My.Resources.DriversAlpha.Clone
        MyData.Mods.Drivers.GenerateBaseContent(TempMod, TempGame, TempBasePath, TempAddMissingDrivers)
        MyLibs.UI.IncreaseWorkProgressValue(1)
        If Not IsTest Then
            ' If the work was cancelled during content generation, no zip is made, but the working
            ' folder is still deleted.
            If Not MyLibs.UI.WorkCanceled Then
                '----------------------------------------
                'Send to game
                SendModToGame(TempMod, TempBasePath, TempGame)
            End If
            MyLibs.UI.IncreaseWorkProgressValue(1)
            Try
                MyLibs.Files.DeleteDirectoryAndItsContents(TempBasePath, False)
            Catch ex As Exception
                ' If the folder can't be deleted, the message is shown and the following End
                ' statement terminates the whole application.
                MsgBox("Could not erase folder: " & TempBasePath & " please try to manually deleting it or rebooting the computer.")
                End
            End Try
        End If
        MyLibs.UI.EndWorkingPanel()
    End Sub

    Private Sub SendModToGame(ByRef TempMod As ClassDataModsDriversMod, ByVal TempPath As String, ByVal TempGame As ClassSCS.EGame)
        Dim TempFile As String = ""
        TempFile = MyData.SCS.ModFolder(TempGame) & TempMod.NameForPack & ".zip"
        ' An existing zip with the same name is moved to the recycle bin first, because
        ' CreateFromDirectory throws when the target file already exists.
        If IO.File.Exists(TempFile) Then
            MyLibs.Files.SendFileToRecycleBin(TempFile)
            Application.DoEvents()
        End If
        ' Passing False for includeBaseDirectory puts the folder's contents at the root of the
        ' zip, without the folder itself.
        System.IO.Compression.ZipFile.CreateFromDirectory(TempPath, TempFile, IO.Compression.CompressionLevel.Fastest, False)
    End Sub

End Class
